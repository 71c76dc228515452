<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm振込データ出力
    Inherits frm受付系画面ベース

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chk通知書 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optType2_2 As System.Windows.Forms.RadioButton
    Friend WithEvents optType2_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button4 As System.Windows.Forms.Button

    ''' <summary>
    ''' Starts as Nothing, so check it before use.
    ''' </summary>
    Protected mobjRecordSet As ADODB.Recordset = Nothing
    Private strエラー情報 As Object

    Private Const cExcelName As String = "振込依頼書"

    Private dKikanCode As Integer

    Private dTempPath As String         'テンプレートパス

    ' ADD 2009/11/26 ------------------------------------------------------------------->>>>>
    ' ADD 2009/11/26 -------------------------------------------------------------------<<<<<
    ' ADD 2009/11/27 ------------------------------------------------------------------->>>>>
    ' ADD 2009/11/27 -------------------------------------------------------------------<<<<<

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because the WithEvents
    ''' controls stay Nothing until it has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form は Dispose をオーバーライドして、コンポーネント一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base class Dispose still runs even if disposing the
        ' components throws.
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer, and
            ' components is Nothing when the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
