' Declares the controls, constants and state fields of the individual reception form, a partial
' class extending frm受付系画面ベース and marked as designer generated. The controls are WithEvents, so
' handlers in the other parts of this class can attach with Handles clauses. The Protected fields
' hold one household's record between methods: identifiers, a long run of progress dates and
' result codes, and the bank account used for payment. The Excel constants name a template
' workbook, an output folder, an output file name pattern and the sheet to update, while the
' Office interop import lets those parts refer to Excel types through the Interop namespace.
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm個別受付
    Inherits frm受付系画面ベース

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Caption controls with the lblH_ prefix are LabelNoClear, while their value partners, such as
    ''' lblSendNo beside lblH_SendNo or lblPaySum beside lblH_PaySum, are ReadonlyText.
    ''' </summary>
    Friend WithEvents lblH_ReprintCount As EturanKanri.LabelNoClear
    Friend WithEvents pnlAgain As System.Windows.Forms.Panel
    Friend WithEvents cmbAgain As System.Windows.Forms.ComboBox
    Friend WithEvents lblH_Again As EturanKanri.LabelNoClear
    ''' <summary>
    ''' Repayment progress gets its own tab page, with numbered lblA_ProgressRepayment labels shown
    ''' beside the step labels.
    ''' </summary>
    Friend WithEvents tbpProgressShowRepayment As System.Windows.Forms.TabPage
    Friend WithEvents lblProgressRegRepaymentBankInfo As System.Windows.Forms.Label
    Friend WithEvents lblProgressRepaymentTarget As System.Windows.Forms.Label
    Friend WithEvents lblA_ProgressRepayment0 As System.Windows.Forms.Label
    Friend WithEvents lblProgressCreateRepaymentData As System.Windows.Forms.Label
    Friend WithEvents lblProgressRepaymentFix As System.Windows.Forms.Label
    Friend WithEvents lblA_ProgressRepayment2 As System.Windows.Forms.Label
    Friend WithEvents chkRepayment As System.Windows.Forms.CheckBox
    Friend WithEvents lblA_ProgressRepayment1 As System.Windows.Forms.Label
    Friend WithEvents lblProgressCompleteR As System.Windows.Forms.Label
    Friend WithEvents lblA_ProgressRepayment3 As System.Windows.Forms.Label
    Friend WithEvents dgvFamilyInfo As System.Windows.Forms.DataGridView
    Friend WithEvents pnlCover1 As System.Windows.Forms.Panel
    Friend WithEvents lblCover As System.Windows.Forms.Label
    Friend WithEvents pnlCover2 As System.Windows.Forms.Panel
    Friend WithEvents rdoBankItem4 As System.Windows.Forms.RadioButton
    Friend WithEvents lblDeputy As EturanKanri.LabelNoClear
    Friend WithEvents lblProgressExaminePD As System.Windows.Forms.Label
    Friend WithEvents lblA_Progress2Pd As System.Windows.Forms.Label
    Friend WithEvents lblProgressOngoing As System.Windows.Forms.Label
    Friend WithEvents lblA_Progress3 As System.Windows.Forms.Label
    Friend WithEvents lblClassification As EturanKanri.ReadonlyText
    Friend WithEvents lblH_Classification As EturanKanri.LabelNoClear
    Friend WithEvents txtPersonNo As EturanKanri.TextBoxNumber
    Friend WithEvents lblPublicServant As System.Windows.Forms.Label
    Friend WithEvents lblProgressRegBankInfo As System.Windows.Forms.Label
    Friend WithEvents lblA_Progress4 As System.Windows.Forms.Label
    Friend WithEvents lblSendName As EturanKanri.ReadonlyText
    Friend WithEvents lblH_SendName As EturanKanri.LabelNoClear
    Friend WithEvents pnlApplicationInfo As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblPaySum As EturanKanri.ReadonlyText
    Friend WithEvents lblH_PaySum As EturanKanri.LabelNoClear
    Friend WithEvents lblH_LastBarcord As EturanKanri.LabelNoClear
    Friend WithEvents lblLastBarcord As EturanKanri.ReadonlyText
    Friend WithEvents lblProgressNotPost As System.Windows.Forms.Label
    Friend WithEvents lblProgressNoProvide As System.Windows.Forms.Label
    Friend WithEvents lblA_Progress0No As System.Windows.Forms.Label
    Friend WithEvents chkRescission As System.Windows.Forms.CheckBox
    Friend WithEvents lblHasLastPayment As System.Windows.Forms.Label
    Friend WithEvents lblFormName As EturanKanri.LabelNoClear
    Friend WithEvents pnlProgressInfo As System.Windows.Forms.Panel
    Friend WithEvents lblProgressInfo As System.Windows.Forms.Label
    Friend WithEvents chkDeputyApply As System.Windows.Forms.CheckBox
    Friend WithEvents lblH_SendNo As EturanKanri.LabelNoClear
    Friend WithEvents lblSendNo As EturanKanri.ReadonlyText
    ''' <summary>
    ''' The grid columns below are declared on their own; which grid each column belongs to is set
    ''' where the designer builds the controls.
    ''' </summary>
    Friend WithEvents dgvProgressDate As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Column1 still has the designer's default name, unlike the named col columns after it.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col状況 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col漢字氏名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col続柄 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col性別 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col年齢 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col生年月日 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col給付額 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col個人番号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col消除事由 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colカナ氏名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col住民区分 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col加算対象 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblTaxStatus As System.Windows.Forms.Label
    Friend WithEvents lblAssistance As System.Windows.Forms.Label

#Region "定数定義"
    ''' <summary>
    ''' The template workbook is named by file name only, with no folder, so the folder it is read
    ''' from depends on how the name is combined with a path.
    ''' </summary>
    Private Const cExcelFormCopy_SourceFileName As String = "画面情報.xls"        'テンプレートエクセル      
    Private Const cExcelFormCopy_CreateFolder As String = "画面情報"              '作成フォルダ

    ''' <summary>
    ''' The bracketed tokens are literal text in this constant. If they are replaced by an
    ''' 11-character household code and a 14-digit timestamp, the name becomes 画面情報, then 11
    ''' characters, an underscore, 14 digits and .xls.
    ''' </summary>
    Private Const cExcelFormCopy_CreateFileName As String = "画面情報[世帯コード]_[現在時刻].xls"    '作成ファイル名
    Private Const cExcelFormCopy_InformationSheet As String = "Info"              '更新シート名

    ''' <summary>
    ''' Eleven digits go beyond the Integer range, which ends at 2147483647, so the household code
    ''' itself is held in the Long m世帯コードL.
    ''' </summary>
    Private Const cExcelNameFamilyCodeLength As Integer = 11                      '世帯コード
    ''' <summary>
    ''' HH gives a 24-hour hour. With every part zero-padded, the result is always 14 digits, and
    ''' names built from it sort in time order as plain text.
    ''' </summary>
    Private Const cExcelNameNowDateFormat As String = "yyyyMMddHHmmss"            '日時

    ''' <summary>
    ''' Declared without a modifier, this class constant is Private. Its value is 2147483646, so
    ''' adding one to it still fits in an Integer.
    ''' </summary>
    Const cSearchHistoryMax As Integer = Integer.MaxValue - 1

    '　詳細設定

#End Region

#Region "変数宣言"

    '　システムテーブル　================================

    Protected mServerNow As Date　                '現在時刻
    Protected mバーコードS As String　　　　　　　'バーコード
    Protected m国籍区分I As Integer　　　　　　　 '国籍区分
    ''' <summary>
    ''' This is a Long because the household code can take 11 digits.
    ''' </summary>
    Protected m世帯コードL As Long　　　　　　　　'世帯コード
    Protected m支給番号L As Long　　　　　　　　　'支給番号
    Protected m代表者個人番号L As Long　　　　　  '代表者番号
    Protected m受付場所S As String　　　　　　　　'受付場所
    Protected m受付端末S As String　　　　　　　  '受付端末

                                                 '　申請・進捗情報
    Protected m進捗状況I As ProgressCode　　'進捗状況
    ''' <summary>
    ''' Date is a value type. An unset date field holds the type's default value, not Nothing, so a
    ''' null check cannot show that a step has not happened.
    ''' </summary>
    Protected m発送日D As Date　　　　　　'発送日
    Protected m返戻日D As Date　　　　　　'返戻日
    Protected m返戻理由S As String　　　　'返戻理由
    Protected m再発送日D As Date　　　　　'再発送日
    Protected m受付日D As Date　　　　　　'受付日　
    Protected m口座情報登録日D As Date　　'口座情報登録日
    Protected m審査日D As Date　　　　　　'審査日
    Protected m審査日時D As Date　　　　　'審査日時
    ''' <summary>
    ''' The review result is typed as InspectResultCode rather than a bare number, and an unset
    ''' field holds that enum's zero value.
    ''' </summary>
    Protected m審査結果I As InspectResultCode　　　'審査結果
    Protected m不備理由S As String　　　　'不備理由
    Protected m不備理由表記S As String　　'不備理由表記
    Protected m審査中設定日D As Date　　　'審査中設定日
    Protected m支給通知書発送日D As Date　'支給通知書発送日
    Protected m振込み予定日D As Date　　　'振込み予定日
    Protected m振込み日D As Date　　　　　'振込み日
    ''' <summary>
    ''' The transfer result uses TransferResultCode and, like the other enum fields, starts at zero
    ''' until it is assigned.
    ''' </summary>
    Protected m振込み結果I As TransferResultCode　　　　	  '振込み結果
    Protected m振込み障害理由S As String　'振込み障害理由
    Protected m辞退日D As Date　　　　　　'辞退日
    Protected m返金日D As Date　　　　　　'返金日
    Protected m返金理由S As String　　　　'返金理由
    ''' <summary>
    ''' This flag starts as False until a value is loaded.
    ''' </summary>
    Protected m申請勧奨不達B As Boolean　 '申請勧奨不達
    Protected m勧奨通知送付日D As Date　　'勧奨通知送付日
    Protected m不備通知送付日D As Date　　'不備通知送付日
    Protected m申請書転送日D As Date　　　'申請書転送日
    Protected m勧奨通知転送日D As Date　　'勧奨通知転送日
    Protected m返金依頼書発送日D As Date　'返金依頼書発送日
    Protected m返金受領書発送日D As Date　'返金受領書発送日
    Protected m組戻し通知発送日D As Date　'組戻し通知発送日
    ''' <summary>
    ''' The resend number starts at 0 until it is set.
    ''' </summary>
    Protected m再送付番号I As Integer　　 '再送付番号
    Protected m返金対象登録日D As Date　　'返金対象登録日
    Protected m返金口座登録日D As Date　　'返金口座登録日
    Protected m返金データ作成日D As Date　'返金データ作成日
    Protected m応援券発送日D As Date　　  '応援券発送日
    Protected m組戻し理由S As String　　　'組戻し理由
    Protected m前年度バーコードS As String 'バーコード
    Protected m給付額計I As Integer　　　　　　　'給付額計

                                                 '　送付・給付情報
    Protected m送付番号L As String　　　　'送付番号
    ''' <summary>
    ''' Char fields start as the null character, Chr(0), not a space, until a code is assigned.
    ''' </summary>
    Protected m給付方法C As Char　　　　'給付方法
    Protected m支給方法区分C As Char　　'支給方法
    Protected m金融機関区分C As Char　　'金融機関区分
    ''' <summary>
    ''' The bank, branch and account numbers are Integer fields, so they hold numbers, not text.
    ''' </summary>
    Protected m金融機関コードI As Integer　　　　'金融機関コード
    Protected m金融機関名S As String　　　'金融機関名
    Protected m支店コードI As Integer　　　　 '支店コード
    Protected m支店名S As String　　　　'支店名
    Protected m口座種別C As Char　　　　'口座種別
    Protected m口座番号I As Integer　　　　　　'口座番号
    Protected m口座名義人カナS As String　　　'預金者カナ
    ''' <summary>
    ''' A String field that is never assigned stays Nothing rather than an empty string.
    ''' </summary>
    Protected mメモS As String
                                                 '　個人テーブル

#End Region

#Region "UIへのアクセス用変数"

#End Region

    ''' <summary>
    ''' Declared without bounds, this array is Nothing until it is created or resized, and indexing
    ''' it before then raises an exception.
    ''' </summary>
    Protected objFunction() As FunctionObject　                         'ファンクションオブジェクト管理

#Region "色、フォント定数"
    '進捗状況　色

    '進捗状況　フォント

    '分類結果　色

    '分類結果　フォント
#End Region

#Region "状態管理変数"
    'フォームの状態　

    '参照している人数


#End Region

#Region "Context Menu"
#End Region

End Class
