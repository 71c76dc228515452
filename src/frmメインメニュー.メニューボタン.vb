' Wires the main menu's buttons. setButtonUsable adjusts buttons from three inputs, applied in
' this order: the 基盤連携 flag in gobjIni情報, the current user's 情報参照制限あり flag, and the
' GOVERNMENT_NAME string. Each click handler then builds a screen form and passes it to ShowForm.
' Many handlers copy the button's caption into the screen's FormNameText first, so the screen's
' title matches the menu label. Some handlers serve two buttons through one Handles clause.
Partial Public Class frmメインメニュー
    Inherits frmベース

    ''' <summary>
    ''' ボタンを利用可にする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setButtonUsable()


        '(3) ローカルテーブル関連
        If gobjIni情報.基盤連携 = True Then
            ' When 基盤連携 is True the three local-table import buttons are hidden. The
            ' restricted-user block below also disables the same three buttons, so either
            ' condition alone keeps them out of use.
            cmdホストデータ取り込み.Visible = False
            cmd異動データ取り込み.Visible = False
            cmd名簿データ個別更新.Visible = False
        End If

        ' Restricted users lose every button listed in this block. Buttons not listed, such as
        ' cmd個別受付, cmd審査OK, cmd返戻 or cmd状況監視, keep whatever Enabled state they already had.
        If gobjユーザー.Is情報参照制限あり = True Then
            '参照専用
            cmd再発行.Enabled = False
            cmd個人不支給.Enabled = False
            cmd履歴参照.Enabled = False
            cmd返戻一括.Enabled = False
            cmd申請勧奨不達一括.Enabled = False
            cmd受付一括.Enabled = False
            cmd審査OK一括.Enabled = False
            cmd審査NG一括.Enabled = False
            cmd口座情報一括.Enabled = False
            cmd振込OK一括.Enabled = False
            cmd振込NG一括.Enabled = False
            cmd未発送一括.Enabled = False
            cmd不支給一括.Enabled = False
            cmd再発行一括.Enabled = False
            cmd画像受付.Enabled = False
            cmd受付日等修正一括.Enabled = False
            cmdオンライン給付一括.Enabled = False

            cmd住基口座データ取り込み.Enabled = False
            cmd給付情報作成.Enabled = False
            cmd給付情報個別更新.Enabled = False
            cmd給付情報一括更新.Enabled = False
            cmd給付情報全更新.Enabled = False

            ' These three may already be hidden by the 基盤連携 check above. Disabling them here
            ' matters when they are still visible.
            cmdホストデータ取り込み.Enabled = False
            cmd異動データ取り込み.Enabled = False
            cmd名簿データ個別更新.Enabled = False

            cmd受付状況一覧.Enabled = False
            cmd受付状況詳細.Enabled = False
            cmd申請書印刷.Enabled = False
            cmd交付決定書印刷.Enabled = False
            cmd支給状況印刷.Enabled = False
            cmd宛名ラベル印刷.Enabled = False
            cmd給付対象者印刷.Enabled = False
            cmd振込データ出力.Enabled = False
            cmd審査済一覧.Enabled = False
            cmd勧奨通知印刷.Enabled = False
            cmd返金依頼印刷.Enabled = False
            cmd返金受領印刷.Enabled = False
            cmd引抜き対象者印刷.Enabled = False
            cmd変更印刷.Enabled = False

            cmd銀行マスタ.Enabled = False
            cmd項目名登録.Enabled = False

            cmd詳細設定.Enabled = False
        End If
        ' Tailors the menu per deployment by GOVERNMENT_NAME; any other value leaves the buttons
        ' as they are. This runs after the restriction block, so buttons switched on here
        ' (cmd口座情報入力オンライン, cmd受付日一覧CSV) end up enabled even for restricted users.
        Select Case GOVERNMENT_NAME
            Case "braralia"
                cmdオンライン給付.Visible = False
                cmdオンライン給付.Enabled = False
                cmdオンライン給付一括.Visible = False
                cmdオンライン給付一括.Enabled = False

                ' Places the cash button directly under cmd個人不支給, aligned on Left with a 15-unit
                ' gap. For example, if cmd個人不支給 has Top 100 and Height 40, its Bottom is 140, so
                ' cmd現金支給.Top becomes 155.
                cmd現金支給.Left = cmd個人不支給.Left
                cmd現金支給.Top = cmd個人不支給.Bottom + 15

                ' Shown and enabled only by this branch here; the matching click handler opens
                ' frm口座情報入力オンライン.
                cmd口座情報入力オンライン.Visible = True
                cmd口座情報入力オンライン.Enabled = True
            Case "ixbetra"
                cmd受付日一覧CSV.Visible = True
                cmd受付日一覧CSV.Enabled = True
        End Select

    End Sub

    Private Sub cmd終了_Click(sender As System.Object, e As System.EventArgs) Handles cmd終了.Click
        'フォームを閉じる
        Me.Close()
    End Sub


    Private Sub cmd項目名登録_Click(sender As System.Object, e As System.EventArgs) Handles cmd項目名登録.Click
        'メニュー画面
        Dim objForm As New frm項目名登録()
        Me.ShowForm(objForm)

    End Sub

    ''' <summary>
    ''' Passes the 日本人 value of C選挙人台帳管理.国籍区分enum to the import screen's constructor, so the screen
    ''' is opened for that classification.
    ''' </summary>
    Private Sub cmd住基口座データ取り込み_Click(sender As System.Object, e As System.EventArgs) Handles cmd住基口座データ取り込み.Click
        'メニュー画面
        Dim objForm As New frm口座情報取り込み(C選挙人台帳管理.国籍区分enum.日本人)
        Me.ShowForm(objForm)
    End Sub


    Private Sub cmd個別受付_Click(sender As System.Object, e As System.EventArgs) Handles cmd個別受付.Click
        Dim objForm As frm個別受付
        ' The form's mPersonNumber value is handed to the receipt screen's constructor.
        objForm = New frm個別受付(mPersonNumber)
        ' Setting FormNameText from the button caption keeps the opened screen's title in step
        ' with the menu label when the caption changes.
        objForm.FormNameText = cmd個別受付.Text
        Me.ShowForm(objForm)
    End Sub

    ''' <summary>
    ''' The method name differs from its button. It is wired to cmd受付状況一覧 by the Handles clause, so
    ''' renaming the button means editing that clause, not the method name.
    ''' </summary>
    Private Sub cmd受付状況印刷_Click(sender As System.Object, e As System.EventArgs) Handles cmd受付状況一覧.Click
        Dim objForm As New frm受付状況印刷()
        Me.ShowForm(objForm)
    End Sub


    Private Sub cmd申請書印刷_Click(sender As System.Object, e As System.EventArgs) Handles cmd申請書印刷.Click
        Dim objForm As New frm申請書印刷
        Me.ShowForm(objForm)
    End Sub


    Private Sub cmd交付決定書印刷_Click(sender As System.Object, e As System.EventArgs) Handles cmd交付決定書印刷.Click
        Dim objForm As New frm交付決定書印刷()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd支給状況印刷_Click(sender As System.Object, e As System.EventArgs) Handles cmd支給状況印刷.Click
        Dim objForm As New frm支給状況印刷()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd宛名ラベル印刷_Click(sender As System.Object, e As System.EventArgs) Handles cmd宛名ラベル印刷.Click
        Dim objForm As New frm宛名ラベル印刷()
        Me.ShowForm(objForm)
    End Sub


    ''' <summary>
    ''' Screen handlers of this pattern create a fresh form on every click. Any state from a
    ''' previous visit is not carried over by this code.
    ''' </summary>
    Private Sub cmd審査OK_Click(sender As System.Object, e As System.EventArgs) Handles cmd審査OK.Click
        Dim objForm As New frm審査OK()
        objForm.FormNameText = cmd審査OK.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd審査NG_Click(sender As System.Object, e As System.EventArgs) Handles cmd審査NG.Click
        Dim objForm As New frm審査NG()
        objForm.FormNameText = cmd審査NG.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd審査保留_Click(sender As System.Object, e As System.EventArgs) Handles cmd審査保留.Click
        Dim objForm As New frm審査保留()
        objForm.FormNameText = cmd審査保留.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd審査中_Click(sender As System.Object, e As System.EventArgs) Handles cmd審査中.Click
        Dim objForm As New frm審査中()
        objForm.FormNameText = cmd審査中.Text
        Me.ShowForm(objForm)
    End Sub

    ''' <summary>
    ''' One handler for both cmd状況監視 and cmd状況監視一括. No mode argument is passed, so both buttons open
    ''' an identical frm状況監視.
    ''' </summary>
    Private Sub cmd状況監視_Click(sender As System.Object, e As System.EventArgs) Handles cmd状況監視.Click, cmd状況監視一括.Click
        Dim objForm As New frm状況監視()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd返戻_Click(sender As System.Object, e As System.EventArgs) Handles cmd返戻.Click
        Dim objForm As New frm返戻()
        objForm.FormNameText = cmd返戻.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd口座情報入力_Click(sender As System.Object, e As System.EventArgs) Handles cmd口座情報入力.Click
        Dim objForm As New frm口座情報入力()
        objForm.FormNameText = cmd口座情報入力.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd口座情報入力銀行_Click(sender As System.Object, e As System.EventArgs) Handles cmd口座情報入力銀行.Click
        Dim objForm As New frm口座情報入力一般()
        objForm.FormNameText = cmd口座情報入力銀行.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd口座情報入力ゆうちょ_Click(sender As System.Object, e As System.EventArgs) Handles cmd口座情報入力ゆうちょ.Click
        Dim objForm As New frm口座情報入力ゆうちょ()
        objForm.FormNameText = cmd口座情報入力ゆうちょ.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd現金支給_Click(sender As System.Object, e As System.EventArgs) Handles cmd現金支給.Click
        Dim objForm As New frm現金支給()
        objForm.FormNameText = cmd現金支給.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd振込データ出力_Click(sender As System.Object, e As System.EventArgs) Handles cmd振込データ出力.Click
        Dim objForm As New frm振込データ出力()
        Me.ShowForm(objForm)
    End Sub

    ''' <summary>
    ''' Serves both cmd再発行 and cmd再発行一括. Each opens frm申請書印刷 with no arguments, the same screen
    ''' cmd申請書印刷 opens, so all three buttons lead to the same form.
    ''' </summary>
    Private Sub cmd再発行_Click(sender As System.Object, e As System.EventArgs) Handles cmd再発行.Click, cmd再発行一括.Click
        Dim objForm As New frm申請書印刷()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd個人不支給_Click(sender As System.Object, e As System.EventArgs) Handles cmd個人不支給.Click
        Dim objForm As New frm個人不支給()
        objForm.FormNameText = cmd個人不支給.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd給付情報作成_Click(sender As System.Object, e As System.EventArgs) Handles cmd給付情報作成.Click
        Dim objForm As New frm給付情報作成()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd給付情報個別更新_Click(sender As System.Object, e As System.EventArgs) Handles cmd給付情報個別更新.Click
        Dim objForm As New frm給付情報個別修正()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd給付情報一括更新_Click(sender As System.Object, e As System.EventArgs) Handles cmd給付情報一括更新.Click
        Dim objForm As New frm給付情報一括更新()
        objForm.FormNameText = cmd給付情報一括更新.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd給付情報全更新_Click(sender As System.Object, e As System.EventArgs) Handles cmd給付情報全更新.Click
        Dim objForm As New frm給付情報全更新()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmdホストデータ取り込み_Click(sender As System.Object, e As System.EventArgs) Handles cmdホストデータ取り込み.Click
        ' frmホストデータ取り込み is shared with the move-data button below. The 取り込みデータ種別enum argument
        ' alone selects 住基データ here versus 住基異動データ there.
        Dim objForm As New frmホストデータ取り込み(Cホストデータ管理.取り込みデータ種別enum.住基データ)
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd異動データ取り込み_Click(sender As System.Object, e As System.EventArgs) Handles cmd異動データ取り込み.Click
        Dim objForm As New frmホストデータ取り込み(Cホストデータ管理.取り込みデータ種別enum.住基異動データ)
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd名簿データ個別更新_Click(sender As System.Object, e As System.EventArgs) Handles cmd名簿データ個別更新.Click
        Dim objForm As New frm名簿データ個別更新()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd受付状況詳細_Click(sender As System.Object, e As System.EventArgs) Handles cmd受付状況詳細.Click
        Dim objForm As New frm受付状況詳細印刷()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd振込OK_Click(sender As System.Object, e As System.EventArgs) Handles cmd振込OK.Click
        ' Unlike most update screens in this file, no FormNameText is assigned before showing
        ' frm振込OK.
        Dim objForm As New frm振込OK()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd振込NG_Click(sender As System.Object, e As System.EventArgs) Handles cmd振込NG.Click
        Dim objForm As New frm振込NG()
        objForm.FormNameText = cmd振込NG.Text
        Me.ShowForm(objForm)
    End Sub

    ''' <summary>
    ''' The handler name starts with cmb, but the Handles clause binds it to cmd詳細設定.
    ''' </summary>
    Private Sub cmb詳細設定_Click(sender As System.Object, e As System.EventArgs) Handles cmd詳細設定.Click
        Dim objForm As New frm詳細設定()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd審査済一覧_Click(sender As System.Object, e As System.EventArgs) Handles cmd審査済一覧.Click
        Dim objForm As New frm審査済一覧印刷()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd返戻一括_Click(sender As System.Object, e As System.EventArgs) Handles cmd返戻一括.Click
        Dim objForm As New frm返戻一括更新()
        objForm.FormNameText = cmd返戻一括.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd申請勧奨不達一括_Click(sender As System.Object, e As System.EventArgs) Handles cmd申請勧奨不達一括.Click
        ' Opens the same frm返戻一括更新 as cmd返戻一括 above, but passes the 申請勧奨不達 screen mode. cmd返戻一括
        ' uses the parameterless constructor instead.
        Dim objForm As New frm返戻一括更新(frm返戻一括更新.返戻一括画面モード.申請勧奨不達)
        objForm.FormNameText = cmd申請勧奨不達一括.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd受付一括_Click(sender As System.Object, e As System.EventArgs) Handles cmd受付一括.Click
        Dim objForm As New frm受付一括更新()
        objForm.FormNameText = cmd受付一括.Text
        ' When launched from the menu, the bulk receipt screen gets no images: IMGList is an empty
        ' array and ACCFolder and ORGFolder are empty strings.
        objForm.IMGList = New String() {} '画像ファイルへの対応版
        objForm.ACCFolder = ""
        objForm.ORGFolder = ""
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd審査OK一括_Click(sender As System.Object, e As System.EventArgs) Handles cmd審査OK一括.Click
        Dim objForm As New frm審査OK一括更新()
        objForm.FormNameText = cmd審査OK一括.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd審査NG一括_Click(sender As System.Object, e As System.EventArgs) Handles cmd審査NG一括.Click
        Dim objForm As New frm審査NG一括更新()
        objForm.FormNameText = cmd審査NG一括.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd口座情報一括_Click(sender As System.Object, e As System.EventArgs) Handles cmd口座情報一括.Click
        Dim objForm As New frm口座情報一括()
        objForm.FormNameText = cmd口座情報一括.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd振込OK一括_Click(sender As System.Object, e As System.EventArgs) Handles cmd振込OK一括.Click
        Dim objForm As New frm振込OK一括()
        objForm.FormNameText = cmd振込OK一括.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd振込NG一括_Click(sender As System.Object, e As System.EventArgs) Handles cmd振込NG一括.Click
        Dim objForm As New frm振込NG一括()
        objForm.FormNameText = cmd振込NG一括.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd未発送一括_Click(sender As System.Object, e As System.EventArgs) Handles cmd未発送一括.Click
        Dim objForm As New frm未発送一括更新()
        objForm.FormNameText = cmd未発送一括.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd不支給一括_Click(sender As System.Object, e As System.EventArgs) Handles cmd不支給一括.Click
        Dim objForm As New frm不支給一括更新()
        objForm.FormNameText = cmd不支給一括.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd受付日等修正一括_Click(sender As System.Object, e As System.EventArgs) Handles cmd受付日等修正一括.Click
        Dim objForm As New frm受付日等一括修正()
        objForm.FormNameText = cmd受付日等修正一括.Text
        Me.ShowForm(objForm)
    End Sub

    ''' <summary>
    ''' The three refund screens (対象登録, 口座登録, 完了) are not in the restriction list in
    ''' setButtonUsable, so restricted users can still open them.
    ''' </summary>
    Private Sub cmd返金対象_Click(sender As System.Object, e As System.EventArgs) Handles cmd返金対象.Click
        Dim objForm As New frm返金対象登録()
        objForm.FormNameText = cmd返金対象.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd返金口座登録_Click(sender As System.Object, e As System.EventArgs) Handles cmd返金口座登録.Click
        Dim objForm As New frm返金口座登録()
        objForm.FormNameText = cmd返金口座登録.Text
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd返金済_Click(sender As System.Object, e As System.EventArgs) Handles cmd返金済.Click
        Dim objForm As New frm返金完了()
        objForm.FormNameText = cmd返金済.Text
        Me.ShowForm(objForm)
    End Sub

    ''' <summary>
    ''' This print screen and the two refund document screens below are disabled for restricted
    ''' users in setButtonUsable.
    ''' </summary>
    Private Sub cmd勧奨通知印刷_Click(sender As System.Object, e As System.EventArgs) Handles cmd勧奨通知印刷.Click
        Dim objForm As New frm申請勧奨通知書()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd返金依頼印刷_Click(sender As System.Object, e As System.EventArgs) Handles cmd返金依頼印刷.Click
        Dim objForm As New frm返金依頼書()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd返金受領印刷_Click(sender As System.Object, e As System.EventArgs) Handles cmd返金受領印刷.Click
        Dim objForm As New frm返金受領書()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd銀行マスタ_Click(sender As System.Object, e As System.EventArgs) Handles cmd銀行マスタ.Click
        Dim objForm As New frm銀行マスタ()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd画像受付_Click(sender As System.Object, e As System.EventArgs) Handles cmd画像受付.Click
        Dim objForm As New frm画像受付()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd履歴参照_Click(sender As System.Object, e As System.EventArgs) Handles cmd履歴参照.Click
        Dim objForm As New frm履歴情報()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd日別進捗一覧_Click(sender As System.Object, e As System.EventArgs) Handles cmd日別進捗一覧.Click
        Dim objForm As New frm日別進捗一覧()
        Me.ShowForm(objForm)
    End Sub

    ''' <summary>
    ''' This button is disabled for restricted users and also hidden and disabled in the braralia
    ''' branch of setButtonUsable.
    ''' </summary>
    Private Sub cmdオンライン給付一括_Click(sender As System.Object, e As System.EventArgs) Handles cmdオンライン給付一括.Click
        Dim objForm As New frmオンライン給付一括()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmdオンライン給付_Click(sender As System.Object, e As System.EventArgs) Handles cmdオンライン給付.Click
        Dim objForm As New frmオンライン給付()
        Me.ShowForm(objForm)
    End Sub

    ''' <summary>
    ''' The button is shown and enabled in the ixbetra branch of setButtonUsable.
    ''' </summary>
    Private Sub cmd受付日一覧CSV_Click(sender As System.Object, e As System.EventArgs) Handles cmd受付日一覧CSV.Click
        Dim objForm As New frm受付日一覧CSV()
        Me.ShowForm(objForm)
    End Sub

    Private Sub cmd口座情報入力オンライン_Click(sender As System.Object, e As System.EventArgs) Handles cmd口座情報入力オンライン.Click
        Dim objForm As New frm口座情報入力オンライン()
        Me.ShowForm(objForm)
    End Sub
End Class
