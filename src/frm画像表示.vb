''' <summary>
''' Loads a multi-frame image file, given as a folder and file name, and stacks its frames
''' vertically into one tall bitmap in the picture box. The print button previews that bitmap
''' through PrintDocument1. Its page handler scales the bitmap to a fixed width and splits very tall
''' images over two pages. The view button instead opens the original file in an external Windows
''' viewer.
''' </summary>
Public Class frm画像表示
    Inherits frm受付系画面ベース

#Region "　定数　"
    '共通定数宣言 
    Private Const SAVE_CRLF As String = vbLf
#End Region

#Region "　変数　"
    Private mNationality As Integer             '国籍
    Private mFaimlyCode As Long                 '登録番号
    Private mBarcode As String = String.Empty   'バーコード文字列
    Private mPictureName As String = String.Empty
    Private mPicturePath As String = String.Empty
    Private img As Image
#End Region

#Region "　フォーム関連イベント　"
    Public Sub New(ByVal strPictureName As String, ByVal strPicturePath As String)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期処理がある場合、ここに記述
        Me.Tag = Nothing

        '引数の設定
        mPictureName = strPictureName
        ' Path and name are later joined by plain concatenation, so the path must end with its own
        ' separator.
        mPicturePath = strPicturePath

    End Sub

    Private Sub frm画像表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        'マウスホイールで画面がスクロールしてしまうので強制的にパネルにフォーカス

        Panel1.Focus()

    End Sub

    Private Sub frm画像表示_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        DispPicture()
    End Sub

#End Region

#Region "　ボタンクリック　"
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Tag = Nothing
        Me.Close()
    End Sub
#End Region

#Region "　関数・サブルーチン　"

    Private Sub DispPicture()

        Dim dim1 As Imaging.FrameDimension
        Dim pageCount As Integer
        Dim i As Integer
        Dim g As Graphics = Nothing

        Try
            img = Image.FromFile(mPicturePath & mPictureName)

            ' Frames are counted along the first frame dimension; for example, three 800×1100
            ' pages give an 800×3300 bitmap, drawn at y = 0, 1100 and 2200.
            dim1 = New Imaging.FrameDimension(img.FrameDimensionsList(0))
            pageCount = img.GetFrameCount(dim1)

            Dim bitmap1 As New Bitmap(img.Width, img.Height * pageCount)
            'イメージの作成先を指定 
            g = Graphics.FromImage(bitmap1)

            'すべてのフレームを描画する
            Dim y As Integer = 0
            For i = 0 To pageCount - 1

                img.SelectActiveFrame(dim1, i)
                g.DrawImage(img, 0, y, img.Width, img.Height)
                y += img.Height
            Next i

            ' Both can be released here because the pixels already live in bitmap1, which the
            ' picture box keeps.
            img.Dispose()
            g.Dispose()

            PctAppli.Image = bitmap1
        Catch ex As Exception
            If g IsNot Nothing Then g.Dispose()
            If img IsNot Nothing Then img.Dispose()
            ' After a failure the picture box holds no image, so the print button does nothing.
            ShowErrorMessageDB("申請書画像の表示中にエラーが発生しました。ファイル形式により表示できない場合があります。", ex.Message)
            Exit Sub
        End Try

    End Sub

#End Region

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        '※ 枠線を出力しようとすると、イメージが枠内に収まってしまい、
        '見た目にセンスがない

        Dim imgWidth As Integer = PctAppli.Image.Width
        Dim imgHeight As Integer = PctAppli.Image.Height

        ' An image more than twice as tall as it is wide prints on two pages; for example,
        ' 1000×2500 gives a ratio of 2.5.
        Dim PageCount As Integer = 1

        ' Kept as Static so the page count survives between PrintPage calls of one job, and reset
        ' after the last page so the next preview starts at page 1.
        Static intCnt As Integer = 0       'ページカウンター

        '　文書の長さが横幅の２倍以上の場合は、２ページにわたる
        If (imgHeight / imgWidth) > 2 Then
            PageCount = 2
        End If

        intCnt += 1
        ' Scales the image to 826 units wide and keeps its aspect ratio, so 1000×2500 becomes
        ' 826×2065.
        Dim intRitsu As Double = 826 / imgWidth
        imgWidth = imgWidth * intRitsu
        imgHeight = imgHeight * intRitsu


        ' On the first of two pages, the whole scaled image is drawn from its top and the page
        ' clips it.
        If PageCount > intCnt Then   '最後のページ以外

            e.Graphics.DrawImage(PctAppli.Image, 0, 0, imgWidth, imgHeight)

            e.HasMorePages = True
        Else                            '最後のページは下1/2をプリント

            Dim bmp As Bitmap = New Bitmap(PctAppli.Image.Width, PctAppli.Image.Height)
            Dim g As Graphics = Graphics.FromImage(bmp)

            Dim rcDest As Rectangle = New Rectangle(0, If(PageCount = 1, 0, CInt(PctAppli.Image.Height / 2)), PctAppli.Image.Width, PctAppli.Image.Height)
            Dim rcSource As Rectangle = New Rectangle(0, 0, PctAppli.Image.Width, PctAppli.Image.Height)

            ' DrawImage takes the target rectangle first, so it reads from y = 1250 in the example
            ' into the top of bmp; with one page it copies everything.
            g.DrawImage(PctAppli.Image, rcSource, rcDest, GraphicsUnit.Pixel)
            g.Dispose()

            Dim img2 As Image = bmp

            e.Graphics.DrawImage(img2, 0, 0, imgWidth, imgHeight)

            e.HasMorePages = False
            intCnt = 0

            img2.Dispose()
        End If

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If PctAppli.Image Is Nothing Then Exit Sub
        Dim printPreviewDialog1 As New PrintPreviewDialog
        printPreviewDialog1.Document = PrintDocument1
        printPreviewDialog1.ShowDialog()
        printPreviewDialog1.Dispose()

    End Sub

    Private Sub Panel1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseWheel

    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        ' Shows the file itself, not the stacked bitmap, fullscreen through rundll32.
        Shell("Rundll32.exe Shimgvw.dll,ImageView_Fullscreen " & mPicturePath & mPictureName, AppWinStyle.MinimizedFocus)
        Exit Sub

    End Sub
End Class
