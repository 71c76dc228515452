Partial Class frmメインメニュー
    Inherits EturanKanri.frmベース


    Friend WithEvents cmd終了 As System.Windows.Forms.Button
    Friend WithEvents cmd項目名登録 As ButtonMainMenu
    Friend WithEvents cmd返戻 As ButtonMainMenu
    Friend WithEvents cmd審査NG As ButtonMainMenu
    Friend WithEvents cmd審査OK As ButtonMainMenu
    Friend WithEvents cmd個別受付 As ButtonMainMenu
    Friend WithEvents cmd再発行 As ButtonMainMenu
    Friend WithEvents cmd口座情報入力ゆうちょ As ButtonMainMenu
    Friend WithEvents cmd現金支給 As ButtonMainMenu
    Friend WithEvents cmd口座情報入力銀行 As ButtonMainMenu
    Friend WithEvents cmd銀行マスタ As ButtonMainMenu
    Friend WithEvents cmd申請書印刷 As ButtonMainMenu
    Friend WithEvents cmd支給状況印刷 As ButtonMainMenu
    Friend WithEvents cmd受付状況一覧 As ButtonMainMenu
    Friend WithEvents cmd交付決定書印刷 As ButtonMainMenu
    Friend WithEvents cmd宛名ラベル印刷 As ButtonMainMenu
    Friend WithEvents cmd状況監視 As ButtonMainMenu
    Friend WithEvents cmd振込データ出力 As ButtonMainMenu
    Friend WithEvents cmd給付情報作成 As ButtonMainMenu
    Friend WithEvents cmd受付状況詳細 As ButtonMainMenu
    Friend WithEvents cmd振込NG As ButtonMainMenu
    Friend WithEvents cmd振込OK As ButtonMainMenu
    Friend WithEvents lblSystemMode0 As System.Windows.Forms.Label
    Friend WithEvents cmd口座情報入力 As ButtonMainMenu
    Friend WithEvents cmd詳細設定 As ButtonMainMenu
    Friend WithEvents cmd審査済一覧 As ButtonMainMenu
    Friend WithEvents lblSystemMode1 As System.Windows.Forms.Label
    Friend WithEvents cmd状況監視一括 As ButtonMainMenu
    Friend WithEvents cmd再発行一括 As ButtonMainMenu
    Friend WithEvents cmd返戻一括 As ButtonMainMenu
    Friend WithEvents cmd受付一括 As ButtonMainMenu
    Friend WithEvents cmd審査OK一括 As ButtonMainMenu
    Friend WithEvents cmd審査NG一括 As ButtonMainMenu
    Friend WithEvents cmd勧奨通知印刷 As ButtonMainMenu
    Friend WithEvents cmd申請勧奨不達一括 As ButtonMainMenu
    Friend WithEvents cmd返金受領印刷 As ButtonMainMenu
    Friend WithEvents cmd返金依頼印刷 As ButtonMainMenu
    Friend WithEvents cmd給付対象者印刷 As ButtonMainMenu
    Friend WithEvents cmd変更印刷 As ButtonMainMenu
    Friend WithEvents cmd引抜き対象者印刷 As ButtonMainMenu
    Friend WithEvents cmd返金対象 As ButtonMainMenu
    Friend WithEvents cmd返金済 As ButtonMainMenu
    Friend WithEvents cmd返金口座登録 As ButtonMainMenu
    Friend WithEvents TabMenu As EturanKanri.TabMainMenu
    Friend WithEvents TabPage受付 As EturanKanri.TabMainMenuPage
    Friend WithEvents TabPage一括受付 As EturanKanri.TabMainMenuPage
    Friend WithEvents TabPage返金 As EturanKanri.TabMainMenuPage
    Friend WithEvents TabPage帳票出力 As EturanKanri.TabMainMenuPage
    Friend WithEvents TabPageデータ連携 As EturanKanri.TabMainMenuPage
    Friend WithEvents TabPageマスタ登録 As EturanKanri.TabMainMenuPage
End Class
