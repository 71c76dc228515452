' Scanned application images are renamed to the barcode printed on them, and the renamed files are
' then handed on for matching with reception records. ReNameIMGFile loads each file into the
' shared img field through ReadPicture and crops the configured barcode area in GetBCDataMulti.
' SaveSinglePage can then split multi-page TIFFs, and the file is renamed and moved into the same
' relative subfolder under the renamed folder. That order matters, because img is disposed at the
' end of each file's processing, which frees the file so that it can be renamed. Folder choices
' are restored from the ini settings on Load and saved back by the back button. The barcode
' rectangle and the server path are read from the 項目名 table at Load, and a separate action writes
' image file names into 個人情報 within one transaction.
Imports System.IO
Imports ExcelCreator
Imports GrapeCity.Win.WorkBook.v40
Imports GrapeCity.Win.BaseGrid.v40
Imports GrapeCity.Win.BaseGrid
Imports ADODB
Imports ZXing


Imports System.Drawing.Imaging
Imports System.Drawing
Imports EturanKanri.CIni情報

Public Class frm画像受付
    Inherits frm受付系画面ベース
    Const cTitle As String = "画像受付"
    ''' <summary>
    ''' Folder holding the original scans; the root from which relative subfolder paths are measured
    ''' in tracePath.
    ''' </summary>
    Private SelFolder As String
    ''' <summary>
    ''' Destination root for renamed files; also the source folder when only the linking step runs.
    ''' </summary>
    Private PutFolder As String
    Private AccFolder As String
    ''' <summary>
    ''' Output root for pages split from multi-page TIFFs; when empty, no split is done.
    ''' </summary>
    Private SglFolder As String
    ''' <summary>
    ''' Barcodes read in the last rename run, rebuilt from empty on each run.
    ''' </summary>
    Public pFileName() As String

    Protected mstrエラー内容 As String

    Protected mobjRecordSet As ADODB.Recordset = Nothing

    ''' <summary>
    ''' Image currently being processed, shared by ReadPicture, GetBCDataMulti and SaveSinglePage;
    ''' it is disposed after each file.
    ''' </summary>
    Dim img As Image
    ''' <summary>
    ''' Width and height of the barcode crop; both stay -1 when Load finds no valid setting.
    ''' </summary>
    Dim cWidth As Integer
    Dim cHeight As Integer
    ''' <summary>
    ''' Used as the X and Y origin of the crop rectangle in GetBCDataMulti; -1 when not configured.
    ''' </summary>
    Dim cRectW As Integer
    Dim cRectH As Integer
    Private ServerPath As String
    ''' <summary>
    ''' Extension given to renamed files, taken from optType1 at the start of each run.
    ''' </summary>
    Dim pEXT As String
    ''' <summary>
    ''' Set only after SetImageInfo commits its update.
    ''' </summary>
    Dim mIsUpdated As Boolean
    ''' <summary>
    ''' Count of files whose barcode was read in the last run, including files left unrenamed
    ''' because of a name clash.
    ''' </summary>
    Dim RNCnt As Integer


    ''' <summary>
    ''' One handler serves the four folder buttons; sender decides which field is shown as the
    ''' starting folder and which field is updated.
    ''' </summary>
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelectNameChanged.Click, btnSelectOrigin.Click, btnSelectAccepted.Click, btnSelectSinglePage.Click
        Dim defaultFolder As String = ""

        If sender.Equals(btnSelectOrigin) Then
            defaultFolder = SelFolder
        ElseIf sender.Equals(btnSelectNameChanged) Then
            defaultFolder = PutFolder
        ElseIf sender.Equals(btnSelectAccepted) Then
            defaultFolder = AccFolder
        ElseIf sender.Equals(btnSelectSinglePage) Then
            defaultFolder = SglFolder
        End If

        FldDlg.Description = "フォルダを指定してください。"
        FldDlg.RootFolder = Environment.SpecialFolder.Desktop
        ' With no previous choice, the dialog starts at C:\Windows.
        FldDlg.SelectedPath = If(String.IsNullOrEmpty(defaultFolder), "C:\Windows", defaultFolder)
        FldDlg.ShowNewFolderButton = True

        ' Cancelling the dialog keeps the previous value, so the label only changes when a new
        ' folder is picked.
        If sender.Equals(btnSelectOrigin) Then
            If FldDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                SelFolder = FldDlg.SelectedPath
            End If

            '未選択時の表示とクリア処理
            If SelFolder = "" Then
                Label1.Text = "選択されていません"
            Else
                Label1.Text = SelFolder
            End If
        ElseIf sender.Equals(btnSelectNameChanged) Then
            If FldDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                PutFolder = FldDlg.SelectedPath
            End If

            '未選択時の表示とクリア処理
            If PutFolder = "" Then
                Label2.Text = "選択されていません"
            Else
                Label2.Text = PutFolder
            End If
        ElseIf sender.Equals(btnSelectAccepted) Then
            If FldDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                AccFolder = FldDlg.SelectedPath
            End If

            '未選択時の表示とクリア処理
            If AccFolder = "" Then
                Label3.Text = "選択されていません"
            Else
                Label3.Text = AccFolder
            End If
        ElseIf sender.Equals(btnSelectSinglePage) Then
            If FldDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                SglFolder = FldDlg.SelectedPath
            End If

            '未選択時の表示とクリア処理
            If SglFolder = "" Then
                Label4.Text = "選択されていません"
            Else
                Label4.Text = SglFolder
            End If
        End If
    End Sub

    ''' <summary>
    ''' Run modes: optSyori1 renames only, optSyori2 renames and then links, and optSyori3 links the
    ''' files already in the renamed folder.
    ''' </summary>
    Private Sub btnStrat_Click(sender As Object, e As EventArgs) Handles btnStrat.Click
        Dim files() As String
        Dim srcFolder As String

        If optType1.Checked = True Then
            pEXT = ".TIF"
        Else
            pEXT = ".JPG"
        End If

        'フォルダ名取得
        If SelFolder.Trim = "" And optSyori3.Checked = False Then
            ShowErrorMessageCommon("元画像フォルダが選択されていません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If
        If PutFolder.Trim = "" Then
            ShowErrorMessageCommon("名前変更済フォルダが選択されていません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If
        If AccFolder.Trim = "" And optSyori1.Checked = False Then
            ShowErrorMessageCommon("受付済フォルダが選択されていません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If
        ' The three folders must differ pairwise, which prevents a move from landing back inside
        ' the folder being scanned.
        If SelFolder.Trim = PutFolder.Trim Then
            ShowErrorMessageCommon("元画像フォルダと名前変更済フォルダに同じフォルダが選択されています", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If
        If SelFolder.Trim = AccFolder.Trim Then
            ShowErrorMessageCommon("元画像フォルダと受付済フォルダに同じフォルダが選択されています", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If
        If PutFolder.Trim = AccFolder.Trim Then
            ShowErrorMessageCommon("名前変更済フォルダと受付済フォルダに同じフォルダが選択されています", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        'ファイル一覧取得(サブフォルダを含む)
        If optSyori3.Checked = False Then
            ' Linking-only mode scans the renamed folder instead of the original one.
            srcFolder = SelFolder
        Else
            srcFolder = PutFolder
        End If

        ' Every file in every subfolder is listed whatever its extension; pEXT only sets the new
        ' name.
        files = Directory.GetFiles(srcFolder, "*", SearchOption.AllDirectories)

        '取得したファイル数が正であるか？
        If files.Length > -1 Then
            '取得したファイル数は20000以下であるか
            If files.Length > 20000 Then
                ShowErrorMessageCommon("一度に読み取るファイルが多すぎます", cTitle, MessageBoxIcon.Hand)
                Exit Sub
            End If
            If optSyori1.Checked = True Or optSyori2.Checked = True Then
                '画像読込、ファイル名変更処理（繰り返し処理）
                ReNameIMGFile(files)
                ' The message shows read barcodes over listed files, e.g. "2/3" when one of three
                ' files had no readable barcode.
                ShowInformationMessage(RNCnt & "/" & files.Length & "のファイル名を変更しました", cTitle)
            End If

            If optSyori2.Checked = True Or optSyori3.Checked = True Then
                ' Renaming has moved the files, so in combined mode the renamed folder is listed
                ' again before linking.
                If optSyori2.Checked = True Then
                    '取得したファイル数が正であるか？
                    files = Directory.GetFiles(PutFolder, "*", SearchOption.AllDirectories)
                End If
                '名前変更完了ファイル向けの受付との関連付け
                If files.Length > -1 Then
                    '得たファイル名称の字群を持つ受付情報がDBに存在するか(当該年度、受付済みでない 条件を満たしたもの）
                    Dim frmOBJ As frm受付一括更新 = New frm受付一括更新

                    ' The list and folder roots are handed to the bulk reception form, which is
                    ' shown modally so that this run waits for it.
                    frmOBJ.IMGList = files
                    frmOBJ.ORGFolder = PutFolder
                    frmOBJ.ACCFolder = AccFolder
                    frmOBJ.ShowDialog(Me)

                Else
                    ShowErrorMessageCommon("名前変更済画像ファイル情報が取得できません", cTitle, MessageBoxIcon.Hand)
                End If
            End If
        Else
            If optSyori3.Checked = False Then
                ShowErrorMessageCommon("元画像ファイル情報が取得できません", cTitle, MessageBoxIcon.Hand)
            Else
                ShowErrorMessageCommon("名前変更済画像ファイル情報が取得できません", cTitle, MessageBoxIcon.Hand)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Each file is read, its barcode decoded, its pages optionally split, then it is renamed in
    ''' place and moved to the mirrored path under PutFolder. Every file adds at least one line to
    ''' msgBuf, so a timestamped log is written under the application's Log folder whenever any file
    ''' was listed.
    ''' </summary>
    Private Sub ReNameIMGFile(files() As String)
        Dim i As Integer
        Dim Barcode As String
        Dim di As System.IO.DirectoryInfo
        Dim msgBuf() As String
        Dim outdir As String

        RNCnt = 0

        ' Bounds of -1 give empty arrays, so GetUpperBound + 1 grows each array from index 0.
        ReDim pFileName(-1)
        ReDim msgBuf(-1)
        'ファイル数分繰り返し
        Cursor = Cursors.WaitCursor

        For i = 0 To files.GetUpperBound(0)
            Barcode = ""
            '画像情報読込
            If ReadPicture(files(i)) Then
                'バーコード切り出し
                Barcode = GetBCDataMulti()

                If Not Barcode.Trim = "" Then
                    'ファイル名の一覧（後の一括登録に使っている）に追加
                    ReDim Preserve pFileName(pFileName.GetUpperBound(0) + 1)
                    pFileName(pFileName.GetUpperBound(0)) = Barcode
                    'ファイル名を変更
                    Dim renamedName As String
                    renamedName = Barcode + pEXT

                    Dim singleFileResult As String
                    ' SaveSinglePage runs before the rename because it disposes img, releasing the
                    ' file that Image.FromFile keeps open.
                    singleFileResult = SaveSinglePage(files(i), Barcode)
                    If Not String.IsNullOrEmpty(singleFileResult) Then
                        ReDim Preserve msgBuf(msgBuf.GetUpperBound(0) + 1)
                        msgBuf(msgBuf.GetUpperBound(0)) = singleFileResult
                    End If


                    '出力先を決める
                    'ディレクトリ部分を取得
                    Dim taikaku As String
                    taikaku = System.IO.Path.GetDirectoryName(files(i))
                    di = New System.IO.DirectoryInfo(taikaku)
                    Dim inpath As String
                    Dim outpath As String
                    ' inpath rebuilds the file's own folder, while outpath is the same relative
                    ' path under PutFolder, created if missing; e.g. C:\in\a\b\x.tif with
                    ' SelFolder C:\in gives PutFolder\a\b.
                    inpath = tracePath(di, SelFolder, SelFolder)
                    outpath = tracePath(di, SelFolder, PutFolder)


                    ' In overwrite mode, any same-named file is deleted in both the source and the
                    ' destination folder before the rename and the move.
                    If chkOVWrite.Checked = True Then
                        '出力先に同名ファイルが存在したら削除
                        If My.Computer.FileSystem.FileExists(inpath + Path.DirectorySeparatorChar + renamedName) Then
                            My.Computer.FileSystem.DeleteFile(inpath + Path.DirectorySeparatorChar + renamedName)
                        End If
                        '名前変更
                        My.Computer.FileSystem.RenameFile(files(i), renamedName)
                        ReDim Preserve msgBuf(msgBuf.GetUpperBound(0) + 1)
                        msgBuf(msgBuf.GetUpperBound(0)) = "バーコード読取成功：" + files(i) + "→" + renamedName

                        '出力先に同名ファイルが存在したら削除
                        If My.Computer.FileSystem.FileExists(outpath + Path.DirectorySeparatorChar + renamedName) Then
                            My.Computer.FileSystem.DeleteFile(outpath + Path.DirectorySeparatorChar + renamedName)
                        End If
                        'ファイルを出力先へ移動
                        My.Computer.FileSystem.MoveFile(inpath + Path.DirectorySeparatorChar + renamedName, outpath + Path.DirectorySeparatorChar + renamedName)
                    Else
                        ' Without overwrite, a clash in the source folder leaves the file
                        ' untouched, and a clash in the destination leaves the renamed file in the
                        ' source folder; both cases are logged.
                        If My.Computer.FileSystem.FileExists(inpath + Path.DirectorySeparatorChar + renamedName) Then
                            ReDim Preserve msgBuf(msgBuf.GetUpperBound(0) + 1)
                            msgBuf(msgBuf.GetUpperBound(0)) = "同名ファイルあり(リネーム前)：" + files(i) + "→" + renamedName
                        Else

                            '名前変更
                            My.Computer.FileSystem.RenameFile(files(i), renamedName)
                            ReDim Preserve msgBuf(msgBuf.GetUpperBound(0) + 1)
                            msgBuf(msgBuf.GetUpperBound(0)) = "バーコード読取成功：" + files(i) + "→" + renamedName

                            If My.Computer.FileSystem.FileExists(outpath + Path.DirectorySeparatorChar + renamedName) Then
                                ReDim Preserve msgBuf(msgBuf.GetUpperBound(0) + 1)
                                msgBuf(msgBuf.GetUpperBound(0)) = "同名ファイルあり(リネーム後)：" + files(i) + "→" + renamedName
                            Else
                                'ファイルを出力先へ移動
                                My.Computer.FileSystem.MoveFile(inpath + Path.DirectorySeparatorChar + renamedName, outpath + Path.DirectorySeparatorChar + renamedName)
                            End If
                        End If
                    End If
                    RNCnt = RNCnt + 1
                Else
                    ' SaveSinglePage is skipped on this path, so img has to be released here.
                    img.Dispose()
                    Application.DoEvents()
                    'バーコード読込失敗時
                    ReDim Preserve msgBuf(msgBuf.GetUpperBound(0) + 1)
                    msgBuf(msgBuf.GetUpperBound(0)) = "バーコード読取エラー：" + files(i)
                End If
            Else
                ReDim Preserve msgBuf(msgBuf.GetUpperBound(0) + 1)
                msgBuf(msgBuf.GetUpperBound(0)) = "画像読込エラー：" + files(i)
            End If
        Next
        Cursor = Cursors.Default
        If msgBuf.Length > 0 Then
            Dim EXLog As Cテキスト作成
            EXLog = Nothing
            Dim y As Integer
            Dim enc As Cテキストベース.EncodingEnum
            ' The log name carries the run's date and time, so each run writes its own file.
            outdir = Path.Combine(My.Application.Info.DirectoryPath, "Log") + Path.DirectorySeparatorChar

            Dim filename As String = "申請書イメージ読取エラー" + (C日付.西暦変換(Now, "yyyyMMdd_HHmmss")) + ".log"
            Dim bResult As Boolean = True

            If EXLog Is Nothing Then
                EXLog = New Cテキスト作成
                With EXLog
                    bResult = .Open(outdir + filename, enc)
                    If bResult Then
                        For y = 0 To msgBuf.GetUpperBound(0)
                            bResult = .テキスト１行出力(msgBuf(y), True)
                        Next y
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the file into img and returns False on any load exception, such as a non-image or
    ''' unreadable file; img is not replaced on failure.
    ''' </summary>
    Private Function ReadPicture(pFilePath As String) As Boolean
        Try
            img = Image.FromFile(pFilePath)
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Copies the rectangle at (cRectW, cRectH) of size cWidth x cHeight from img into a new bitmap
    ''' at its origin and decodes it with ZXing. For example, origin 100,50 and size 300,80 take
    ''' pixels x 100 to 399 and y 50 to 129. The result is "" when nothing is found or decoding
    ''' throws.
    ''' </summary>
    Private Function GetBCDataMulti() As String
        Dim BarCodeStr As String = ""
        Dim reader As BarcodeReader
        Dim barcodeImg As Bitmap

        barcodeImg = New Bitmap(cWidth, cHeight)
        Dim g As Graphics = Graphics.FromImage(barcodeImg)
        Dim baseRect As New Rectangle(cRectW, cRectH, cWidth, cHeight)

        Dim destRect As Rectangle = New Rectangle(0, 0, baseRect.Width, baseRect.Height)
        ' Source and destination are the same size, so the region is copied at its original pixel
        ' scale.
        g.DrawImage(img, destRect, baseRect, GraphicsUnit.Pixel)
        g.Dispose()

        Dim bmp As Bitmap = barcodeImg
        Try
            reader = New BarcodeReader
            Dim decodeResult As Result = reader.Decode(bmp)
            If decodeResult IsNot Nothing Then
                BarCodeStr = decodeResult.Text
            End If
            bmp.Dispose()
        Catch ex As Exception
            ShowErrorMessageException("バーコード読取中にエラーが発生しました。", ex.Message, cTitle, MessageBoxIcon.Hand)
        End Try

        Return BarCodeStr
    End Function

    ''' <summary>
    ''' Splits only TIFFs that have more than one page, and only when SglFolder is set, writing into
    ''' the file's relative path under SglFolder. It returns "" when pages were written or no split
    ''' applies, and a log message when existing files block the split. img is always disposed in
    ''' the Finally block.
    ''' </summary>
    Private Function SaveSinglePage(filename As String, renamedName As String) As String
        Try
            If (pEXT = ".TIF") And Not (SglFolder = "") Then

                Dim numberOfPages As Integer = img.GetFrameCount(FrameDimension.Page)

                If numberOfPages > 1 Then


                    Dim fi As New System.IO.FileInfo(filename)

                    Dim di As System.IO.DirectoryInfo
                    Dim inpath As String
                    inpath = tracePath(fi.Directory, SelFolder, SglFolder)
                    di = New System.IO.DirectoryInfo(inpath)

                    Dim files() As System.IO.FileInfo
                    ' Existing files for this barcode are either all deleted (overwrite) or cause
                    ' the split to be skipped, so a partial set of pages never mixes with an older
                    ' one. Only this barcode's own names count (A1.TIF, A1_001.TIF), not those of
                    ' a barcode that starts with it (A10.TIF).
                    files = di.GetFiles(renamedName + pEXT, System.IO.SearchOption.TopDirectoryOnly).Concat(di.GetFiles(renamedName + "_???" + pEXT, System.IO.SearchOption.TopDirectoryOnly)).ToArray()
                    If files.Length > 0 Then
                        If chkOVWrite.Checked = True Then
                            For Each sf As System.IO.FileInfo In files
                                sf.Delete()
                            Next
                        Else
                            img.Dispose()
                            Application.DoEvents()
                            Return "同名ファイルあり(単一ページ画像作成)：" + filename + "→" + files(0).Name
                        End If
                    End If

                    Try
                        Dim maxPage As Integer
                        Dim p As Integer
                        ' chkSaveAll writes every page; otherwise only the first page is saved,
                        ' under the bare barcode name.
                        If chkSaveAll.Checked Then
                            maxPage = img.GetFrameCount(FrameDimension.Page) - 1
                        Else
                            maxPage = 0
                        End If

                        For p = 0 To maxPage

                            img.SelectActiveFrame(FrameDimension.Page, p)
                            Dim outFile As String
                            Dim extension As String = pEXT

                            ' Page numbers are padded to three digits, e.g. A1_001.TIF to
                            ' A1_003.TIF for three pages, which is what the _??? pattern above
                            ' finds on later runs.
                            outFile = Path.Combine(di.FullName, renamedName & If(chkSaveAll.Checked, "_" & (p + 1).ToString("000"), "") & extension)

                            img.Save(outFile)
                        Next
                    Finally
                    End Try
                End If
            End If
        Finally
            img.Dispose()
            Application.DoEvents()
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Collects folder names while walking up from base until baseRoot is reached, then rebuilds
    ''' that relative path under traceTo and creates it. base must be baseRoot or lie below it, and
    ''' baseRoot must match FullName exactly. Example: base C:\in\a\b, root C:\in and target D:\out
    ''' give D:\out\a\b.
    ''' </summary>
    Private Function tracePath(base As DirectoryInfo, baseRoot As String, traceTo As String) As String
        Dim relativePath As String = ""

        If base.FullName <> baseRoot Then
            Dim bb As DirectoryInfo = base
            Do
                ' Each step prepends the current folder name, so the names end up in top-down
                ' order.
                relativePath = System.IO.Path.Combine(bb.Name, relativePath)
                bb = bb.Parent
            Loop Until bb.FullName = baseRoot
        End If


        Dim di As DirectoryInfo = New DirectoryInfo(System.IO.Path.Combine(traceTo, relativePath))
        If Not di.Exists Then
            di.Create()
        End If

        Return di.FullName
    End Function

    ''' <summary>
    ''' Only non-empty folders are saved, so a cleared folder leaves its earlier saved value in the
    ''' ini.
    ''' </summary>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        If Not String.IsNullOrEmpty(SelFolder) Then
            gobjIni情報.出力(項目enum.画像受付_元画像, SelFolder)
        End If

        If Not String.IsNullOrEmpty(PutFolder) Then
            gobjIni情報.出力(項目enum.画像受付_名前変更済, PutFolder)
        End If

        If Not String.IsNullOrEmpty(AccFolder) Then
            gobjIni情報.出力(項目enum.画像受付_受付済, AccFolder)
        End If

        If Not String.IsNullOrEmpty(SglFolder) Then
            gobjIni情報.出力(項目enum.画像受付_単一ページ, SglFolder)
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Restores the four folders, then reads the barcode area and the server path from 項目名, with
    ''' キー1 chosen by gSystemMode.
    ''' </summary>
    Private Sub frm画像受付_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        With gobjIni情報
            SelFolder = If(.画像受付.元画像 IsNot Nothing, .画像受付.元画像, "")
        End With
        Label1.Text = If(String.IsNullOrEmpty(SelFolder), "選択されていません", SelFolder)

        With gobjIni情報
            PutFolder = If(.画像受付.名前変更済 IsNot Nothing, .画像受付.名前変更済, "")
        End With
        Label2.Text = If(String.IsNullOrEmpty(PutFolder), "選択されていません", PutFolder)

        With gobjIni情報
            AccFolder = If(.画像受付.受付済 IsNot Nothing, .画像受付.受付済, "")
        End With
        Label3.Text = If(String.IsNullOrEmpty(AccFolder), "選択されていません", AccFolder)

        With gobjIni情報
            SglFolder = If(.画像受付.単一ページ IsNot Nothing, .画像受付.単一ページ, "")
        End With
        Label4.Text = If(String.IsNullOrEmpty(SglFolder), "選択されていません", SglFolder)

        Dim strsql As String
        Dim blnRet As Boolean
        Dim tempData As String
        Dim ary() As String

        ' 翻訳２ holds the crop origin and 属性１ the crop size, each as two comma-separated numbers.
        strsql = "SELECT [翻訳２],[属性１] "
        strsql = strsql & " FROM [項目名] "
        strsql = strsql & " WHERE [項目種別コード] = '63'"
        If gSystemMode = 0 Then

            strsql = strsql & " AND [キー1] = '1'"

        ElseIf gSystemMode = 1 Then

            strsql = strsql & " AND [キー1] = '2'"

        End If

        blnRet = データ抽出(strsql, mobjRecordSet)
        ' -1 marks a value as not found, so the check after the loop can tell whether
        ' configuration was read.
        cWidth = -1
        cHeight = -1
        cRectW = -1
        cRectH = -1
        If blnRet = True Then

            With mobjRecordSet

                ' Every row is read, so the last valid pair wins; a blank or malformed value
                ' leaves the earlier value in place.
                Do Until .EOF
                    tempData = ""
                    ReDim ary(-1)
                    tempData = CDB.NullToSpace(.Fields("翻訳２").Value)
                    If tempData.Trim <> "" Then

                        ' The comma must come after the first character and split the text into
                        ' exactly two parts; e.g. "120,40" gives 120 and 40.
                        If tempData.IndexOf(",") > 0 Then
                            ary = tempData.Split(CChar(","))
                            If ary.GetUpperBound(0) = 1 Then
                                If IsNumeric(ary(0)) Then
                                    cRectW = CInt(ary(0))
                                    cRectH = CInt(ary(1))
                                End If
                            End If
                        End If

                    End If

                    tempData = ""
                    ReDim ary(-1)
                    tempData = CDB.NullToSpace(.Fields("属性１").Value)
                    If tempData.Trim <> "" Then

                        If tempData.IndexOf(",") > 0 Then
                            ary = tempData.Split(CChar(","))
                            If ary.GetUpperBound(0) = 1 Then
                                If IsNumeric(ary(0)) Then
                                    cWidth = CInt(ary(0))
                                    cHeight = CInt(ary(1))
                                End If
                            End If
                        End If

                    End If
                    .MoveNext()
                Loop

            End With

        End If
        ' Without a crop rectangle no barcode can be read, so both renaming modes are unchecked
        ' and disabled.
        If cWidth = -1 Or cRectW = -1 Then
            'エラーメッセージ表示
            ShowErrorMessageCommon("バーコード位置情報が取得出来ませんでした", cTitle, MessageBoxIcon.Hand)
            optSyori1.Checked = False
            optSyori1.Enabled = False
            optSyori2.Checked = False
            optSyori2.Enabled = False
        End If

        ' Kind 64 holds the server folder used by chkServer; the last row wins, and it stays "" if
        ' there are no rows.
        strsql = "SELECT [翻訳１] "
        strsql = strsql & " FROM [項目名] "
        strsql = strsql & " WHERE [項目種別コード] = '64'"
        If gSystemMode = 0 Then

            strsql = strsql & " AND [キー1] = '1'"

        ElseIf gSystemMode = 1 Then

            strsql = strsql & " AND [キー1] = '2'"

        End If

        blnRet = データ抽出(strsql, mobjRecordSet)
        ServerPath = ""
        If blnRet = True Then

            With mobjRecordSet

                Do Until .EOF
                    ServerPath = CDB.NullToSpace(.Fields("翻訳１").Value)
                    .MoveNext()

                Loop
            End With

        End If
    End Sub

    ''' <summary>
    ''' Runs the query through the shared DB object into the caller's recordset; on failure the
    ''' error text is kept in mstrエラー内容.
    ''' </summary>
    Private Function データ抽出(strSql As String, ByRef objRecordSet As ADODB.Recordset, Optional intCommandTimeout As Integer = 30) As Boolean
        データ抽出 = False
        Dim objDb As CDB
        objDb = gobjDB
        データ抽出 = objDb.RsSelect(strSql, objRecordSet, intCommandTimeout)
        If Not データ抽出 Then
            mstrエラー内容 = objDb.エラー内容
        End If
        objDb = Nothing

    End Function
    ''' <summary>
    ''' Applies the background images of the current color mode to this form's buttons.
    ''' </summary>
    Protected Overrides Sub SetModeImage()

        Dim mode As frm受付系画面ベース.ColorModeIndex = ColorMode

        btnSelectOrigin.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(mode)
        btnSelectNameChanged.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(mode)
        btnSelectAccepted.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(mode)
        btnSelectSinglePage.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(mode)

        '操作ボタン
        btnStrat.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        cmdImgSet.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        btnBack.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)

    End Sub

    ''' <summary>
    ''' When checked, the configured server folder becomes the accepted folder and manual selection
    ''' is locked. The folder is connected with the current user's credentials if it is not
    ''' reachable; unchecking clears the accepted folder.
    ''' </summary>
    Private Sub chkServer_CheckedChanged(sender As Object, e As EventArgs) Handles chkServer.CheckedChanged
        If chkServer.Checked Then
            Dim srvPath As String

            ' A trailing backslash is removed so that the path is in a consistent form for the
            ' existence check and the connection.
            If ServerPath.EndsWith("\") Then
                srvPath = ServerPath.Substring(0, ServerPath.Length - 1)
            Else
                srvPath = ServerPath
            End If
            If My.Computer.FileSystem.DirectoryExists(srvPath) = False Then
                ConnectSrv(srvPath, gobjユーザー.ユーザーID, gobjユーザー.パスワード)
            End If

            AccFolder = srvPath
            Label3.Text = AccFolder
            btnSelectAccepted.Enabled = False
        Else
            AccFolder = ""
            Label3.Text = "選択されていません"
            btnSelectAccepted.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation before the database update, since it changes many records at once.
    ''' </summary>
    Private Sub cmdSetting_Click(sender As Object, e As EventArgs) Handles cmdImgSet.Click
        '確認画面の表示
        Dim rtn As MsgBoxResult

        rtn = MsgBox("申請書画像のファイル名を代表者の個人情報に設定します。よろしいですか", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "")
        If rtn = MsgBoxResult.Yes Then

            Call SetImageInfo()


        End If
    End Sub


    ''' <summary>
    ''' Lets the caller know whether SetImageInfo committed an update while the form was open.
    ''' </summary>
    Public ReadOnly Property IsUpdated() As Boolean
        Get

            Return mIsUpdated

        End Get
    End Property
    ''' <summary>
    ''' Database name plus ".dbo." so that table names can be qualified across the two databases.
    ''' </summary>
    Friend ReadOnly Property 受給者ＤＢ物理名() As String
        Get
            'テーブル定義書から取得
            Return gobjIni情報.DB_DatabaseJ & ".dbo."
        End Get
    End Property
    Friend ReadOnly Property 受付ＤＢ物理名() As String
        Get
            'テーブル定義書から取得
            Return gobjIni情報.DB_DatabaseU & ".dbo."
        End Get
    End Property

    ''' <summary>
    ''' Inside one transaction, a single UPDATE sets each 個人情報 row matched to 定額給付情報 by 個人番号 = 代表者番号
    ''' to barcode plus extension, e.g. A1 with TIF gives 'A1.TIF'. gSystemMode chooses the target
    ''' column and the 種別コード filter.
    ''' </summary>
    Private Sub SetImageInfo()
        Dim blnRet As Boolean = False
        Dim strSql As String

        strSql = ""
        'トランザクション開始
        blnRet = gobjDB.DbBeginTrans()
        If blnRet = False Then
            ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, "再発送日登録", MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' The extension is read again here because this action can run without a rename run first.
        If optType1.Checked = True Then
            pEXT = ".TIF"
        Else
            pEXT = ".JPG"
        End If
        strSql = ""
        strSql = strSql + "UPDATE " & 受給者ＤＢ物理名() & "個人情報"
        strSql = strSql + " SET "
        If gSystemMode = 0 Then

            strSql = strSql + " 申請書画像ファイル名 = TK1.[バーコード] + '" + pEXT + "' "

        ElseIf gSystemMode = 1 Then

            strSql = strSql + " 申請書画像パス = TK1.[バーコード] + '" + pEXT + "' "

        End If
        strSql = strSql + " FROM " & 受給者ＤＢ物理名() & "個人情報"
        strSql = strSql + " INNER JOIN " & 受付ＤＢ物理名() & "定額給付情報 AS TK1 "
        strSql = strSql + " ON " & 受給者ＤＢ物理名() & "個人情報.個人番号 = TK1.代表者番号 "
        If gSystemMode = 0 Then

            strSql = strSql + " WHERE TK1.種別コード = '0'"

        ElseIf gSystemMode = 1 Then

            strSql = strSql + " WHERE TK1.種別コード = '1'"

        End If

        ' The update gets a 60-second command timeout, since it touches every matching row.
        blnRet = gobjDB.DbExecute(strSql, 60)
        If blnRet = False Then
            ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "シーケンス番号登録", MessageBoxIcon.Hand)
        End If

        If blnRet = True Then

            blnRet = gobjDB.DbCommitTrans

            If blnRet = False Then

                ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "シーケンス番号登録", MessageBoxIcon.Hand)


            End If


        End If
        ' Any failure, whether in the update or the commit, ends in a rollback; only a successful
        ' commit sets mIsUpdated.
        If blnRet = False Then

            blnRet = gobjDB.DbRollbackTrans
        Else

            mIsUpdated = True
        End If

    End Sub


End Class
