' Partial form class that lets the user fill the start-date, end-date and shipping-date text boxes
' from a calendar dialog, exposes the mIsUpdated flag, and builds database-qualified name prefixes
' from the loaded ini settings.
Imports GrapeCity.Win.BaseGrid
Imports System.ComponentModel
Imports GrapeCity.Win.WorkBook
Imports GrapeCity.Win.WorkBook.Tools


Partial Public Class frm申請書印刷
    Inherits EturanKanri.frm受付系画面ベース

    Public WithEvents cmdカレンダー終了 As System.Windows.Forms.Button
    Public WithEvents cmdカレンダー開始 As System.Windows.Forms.Button
    Public WithEvents cmd戻る As System.Windows.Forms.Button
    Public WithEvents cmdカレンダー発送日 As System.Windows.Forms.Button
    Public WithEvents job_msg As System.Windows.Forms.Label

    Public ReadOnly Property IsUpdated() As Boolean
        Get
            Return mIsUpdated
        End Get
    End Property


    Friend ReadOnly Property 受給者ＤＢ物理名() As String
        Get
            ' Appends ".dbo." so callers can prefix a table name, e.g. "X" becomes "X.dbo.".
            Return mdlメイン.gobjIni情報.DB_DatabaseJ & ".dbo."
        End Get
    End Property

    Friend ReadOnly Property 受付ＤＢ物理名() As String
        Get
            Return mdlメイン.gobjIni情報.DB_DatabaseU & ".dbo."
        End Get
    End Property

    Private Sub cmdカレンダー_Click(sender As Object, e As System.EventArgs) Handles cmdカレンダー開始.Click, cmdカレンダー終了.Click, cmdカレンダー発送日.Click

        Dim f As New frmカレンダー
        Dim t As TextBox
        Dim KJ日付 As DateTime

        ' Matched by control name; any other sender falls through to the shipping-date box.
        If CType(sender, Button).Name = cmdカレンダー開始.Name Then
            t = txt日付開始
        ElseIf CType(sender, Button).Name = cmdカレンダー終了.Name Then
            t = txt日付終了
        Else
            t = txt発送日
        End If

        With f
            ' Unparsable text leaves the dialog's own default selection.
            If C日付.TryParse(t.Text, KJ日付) Then
                .選択日付 = KJ日付
            End If

            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                t.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
            End If
        End With

        ' Forms shown with ShowDialog are not disposed on close, so this is done explicitly.
        f.Dispose()

    End Sub

    Private Sub cmd戻る_Click(sender As System.Object, e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

End Class
