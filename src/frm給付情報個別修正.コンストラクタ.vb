' Builds and tears down a form that derives from the reception-screen base form. The constructor
' runs InitializeComponent, and Dispose frees the designer's component container before handing
' off to the base class. The fields hold ten grid text columns and the form's state: numbers
' stored as Long, and arrays of Integer codes, HomeFlag values and Boolean flags.
Imports EturanKanri.frm受付系画面ベース
Imports EturanKanri.frm給付証書作成.TEstruct給付条件
Imports EturanKanri.frmマスタ管理.tagEstruct国籍
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm給付情報個別修正
    Inherits EturanKanri.frm受付系画面ベース

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on explicit disposal, not from a finalizer, and only if
        ' it exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs in every case, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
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

    Private Const cInputTextLengthMin As Integer = 2


    Private mバーコードS As String




    Private m支給番号L As Long
    Private m送付番号L As Long
    Private m代表者個人番号L As Long
    Private m個人国籍区分I() As Integer
    Private m施設入所() As HomeFlag


    Protected mその他申請B() As Boolean


    Private mFormState As FormState

    ''' <summary>
    ''' Integer.MinValue can never be a valid array index, so it marks that no index has been set
    ''' yet.
    ''' </summary>
    Private mIndexActivePerson As Integer = Integer.MinValue

    ' === 20140530 START 不具合対応(#96)  ===
    ' 加算対象入力項目マスタ
    Private mMasterAddItem As ArrayList = Nothing
    ' === 20140530 E N D ===


End Class
