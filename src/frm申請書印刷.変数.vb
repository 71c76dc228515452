' Holds the designer-side declarations of the form frm申請書印刷: its controls, the public fields a
' caller can set, and the private state fields shared by the form's other methods. The constructor
' creates the controls through InitializeComponent. Dispose releases the component container
' before handing off to the base form. Fields declared with initializers get their values before
' the constructor body runs, so listFubi exists before InitializeComponent is called.
Imports System.Windows.Forms
Imports ZXing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports GrapeCity.Win.BaseGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm申請書印刷
    Inherits frm受付系画面ベース

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed objects such as
            ' components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents so that Handles clauses in the form's other code can
    ''' attach to its events; every such field stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt日付終了 As System.Windows.Forms.TextBox
    Friend WithEvents txt日付開始 As System.Windows.Forms.TextBox
    Friend WithEvents chk2_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents pnlRePrint As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl支給番号 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chk1_5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkFubi As System.Windows.Forms.CheckBox
    Friend WithEvents chkCSV As System.Windows.Forms.CheckBox
    Friend WithEvents fram発送日 As System.Windows.Forms.GroupBox
    Friend WithEvents txt発送日 As System.Windows.Forms.TextBox
    Friend WithEvents lbl発送日 As System.Windows.Forms.Label
    Friend WithEvents job_bar As System.Windows.Forms.ProgressBar
    Friend WithEvents chkKumi As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chk3_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk3_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSin As System.Windows.Forms.CheckBox
    Friend WithEvents chkPDF As System.Windows.Forms.CheckBox
    Friend WithEvents chk60 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCName As System.Windows.Forms.CheckBox
    Friend WithEvents chkADD As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtPNo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPNo1 As System.Windows.Forms.TextBox
    Friend WithEvents fraSelNo As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkNotSin As System.Windows.Forms.CheckBox
    Friend WithEvents chkSupplessHist As System.Windows.Forms.CheckBox
    Friend WithEvents cmbFubiRiyu As System.Windows.Forms.ComboBox
    Friend WithEvents lbl番号入力 As System.Windows.Forms.Label
    Friend WithEvents txt番号 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' These Public fields start as empty strings rather than Nothing, and code outside the form
    ''' can assign them before the form is shown.
    ''' </summary>
    Public pバーコード As String = ""
    Public p国籍区分 As String = ""
    Public p支給番号 As String = ""

    ''' <summary>
    ''' Starts as True for every new instance and is shared by all methods of the form.
    ''' </summary>
    Dim d基盤連携 As Boolean = True
#Region "変数"
    ''' <summary>エラー内容</summary>
    Protected mstrエラー内容 As String
    ''' <summary>メインRecordSet</summary>
    Protected mobjRecordSet As ADODB.Recordset = Nothing
    ''' <summary>サブRecordSet</summary>
    Protected mobjRecordSet2 As ADODB.Recordset = Nothing

    Dim dServerNow As Date
    Dim wMDB As String = ""
    Dim dPMode As String
    Dim ErrorMSG As String
    ''' <summary>
    ''' Declared without bounds, so this array is Nothing until it is sized with ReDim or assigned.
    ''' </summary>
    Dim d続柄コード() As String
    Dim d発送日 As Date
    Dim d開始日 As Date
    Dim d終了日 As Date
    Dim d個人世帯数 As Integer
    Dim d複数世帯数 As Integer
    Dim Max送付No As Integer
    Dim bln住所市名付加 As Boolean
    Dim d年金基準日 As Date

    Dim LblPut As Boolean
    Dim MultiRepo As Boolean
    Dim RepoName As String

    Dim PMaxCnt As Integer
    Dim DaihyoCnt As Integer

    Dim d外生年月日西暦 As Boolean
    ''' <summary>
    ''' The bound 2 gives three elements, indexes 0 through 2, each Nothing until assigned.
    ''' </summary>
    Dim d前年度口座不使用(2) As String
    Dim RePrint As Boolean      'コメント再発行時の警告

    ''' <summary>
    ''' Like the other unbounded arrays below, this one is Nothing until it is sized, so code that
    ''' reads it first must allow for that.
    ''' </summary>
    Dim dシーケンス情報() As SeqInfo
    Dim mIsUpdated As Boolean

    Dim dPrintData() As PRINT_DATA
    Dim dKyuufuData() As KYUUFU_DATA
    Dim dJititaiData As JITITAI_DATA
    Dim dFubiData() As FUBI_DATA
    Dim 給付金区分Info() As mdlメイン.s給付金区分

    ''' <summary>
    ''' A list of pairs, unlike a Dictionary, accepts duplicate keys and keeps insertion order. It
    ''' is created with the instance, so it is never Nothing.
    ''' </summary>
    Dim listFubi As New List(Of KeyValuePair(Of String, String))
#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because the WithEvents
    ''' control fields are Nothing until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
