Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmメインメニュー
    Inherits frmベース

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing until the designer adds a non-visual component, so the
            ' check avoids a null dereference. Managed components are disposed only when disposing
            ' is True, never on the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Dispose sits in Finally so the base form still releases its own resources
            ' even when disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmd住基口座データ取り込み As ButtonMainMenu
    Friend WithEvents cmd画像受付 As ButtonMainMenu
    Friend WithEvents cmd履歴参照 As ButtonMainMenu
    Friend WithEvents cmd給付情報全更新 As ButtonMainMenu
    Friend WithEvents cmd給付情報一括更新 As ButtonMainMenu
    Friend WithEvents cmd給付情報個別更新 As ButtonMainMenu
    Friend WithEvents cmd受付日等修正一括 As ButtonMainMenu
    Friend WithEvents cmd審査中 As ButtonMainMenu
    Friend WithEvents cmd審査保留 As ButtonMainMenu
    Friend WithEvents cmd振込OK一括 As ButtonMainMenu
    Friend WithEvents cmd振込NG一括 As ButtonMainMenu
    Friend WithEvents cmd日別進捗一覧 As ButtonMainMenu
    Friend WithEvents cmd口座情報一括 As ButtonMainMenu
    Friend WithEvents cmd異動データ取り込み As ButtonMainMenu
    Friend WithEvents cmd名簿データ個別更新 As ButtonMainMenu
    Friend WithEvents cmdホストデータ取り込み As ButtonMainMenu
    Friend WithEvents cmd未発送一括 As ButtonMainMenu
    Friend WithEvents cmd不支給一括 As ButtonMainMenu
    Friend WithEvents cmd個人不支給 As ButtonMainMenu
    Friend WithEvents lblSystemMode2 As System.Windows.Forms.Label
    Friend WithEvents cmdオンライン給付一括 As ButtonMainMenu
    Friend WithEvents cmdオンライン給付 As ButtonMainMenu
    Friend WithEvents cmd受付日一覧CSV As ButtonMainMenu
    Friend WithEvents cmd口座情報入力オンライン As ButtonMainMenu

    ''' <summary>
    ''' Starts at 0 and keeps that value until some code assigns it.
    ''' </summary>
    Private mPersonNumber As Long

End Class
