' Holds this update form's state fields, runs InitializeComponent from the constructor, and on
' disposal releases the component container before disposing the base form.
Imports EturanKanri.Consts.MAppConsts
Imports EturanKanri.Consts.table
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports ADODB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm名簿データ個別更新
    Inherits frm名簿データ個別更新ベース

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblH_OnLine As System.Windows.Forms.Label
    Friend WithEvents cmbOnline As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' A compile-time constant fixed at False, so any branch tested on it is settled when
    ''' compiling.
    ''' </summary>
    Private Const REFLEFTION_ADDITIONAL_AMOUNT As Boolean = False
    ''' <summary>
    ''' Public and writable; it starts as True until another caller changes it.
    ''' </summary>
    Public IsMoveCodeLock As Boolean = True

    Private Const NATIONALITY_JPN As Integer = 0 '日本
    Private Const NATIONALITY_OTHER As Integer = 1 '外国

    Private mData As Object() = Nothing
    Private mInfo As Object(,) = Nothing
    Private mServerNow As DateTime
    Private mRelationDataSource As ArrayList = Nothing
    Private mFixdKindDataSource As ArrayList = Nothing

    Private FORM_TITLE_BASE As String = Nothing
    Private COLOR_MODIFY As System.Drawing.Color
    Private COLOR_ADDNEW As System.Drawing.Color

    ''' <summary>
    ''' The form begins in the UnInitialized state with no edits flagged.
    ''' </summary>
    Private mFormState As FormState = FormState.UnInitialized
    Private mFlagEdited As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form は dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, not during finalization, and
            ' only if the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs inside Finally so the base form is disposed even when releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
