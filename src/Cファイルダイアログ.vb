' Wraps the WinForms save and open file dialogs. Each method returns True only when the user
' presses OK, and then writes the chosen path back into its ByRef file-name argument.
Option Explicit On

Imports System.Windows.Forms
Imports Microsoft.Win32

Public Class Cファイルダイアログ

  ''' <summary>
  ''' Holds the message of the last exception caught by ファイル保存; a later successful call does not
  ''' clear it.
  ''' </summary>
  Friend strエラー情報 As String = ""

  '  <属性>   公開関数
  '  <機能>   データ保存用のファイル選択ダイアログを表示する
  Friend Function ファイル保存(ByVal str保存先フォルダー As String, ByRef str保存ファイル名 As String) As Boolean
    Dim bolReturn As Boolean = False
    Dim sfd As New SaveFileDialog()        'インスタンスを作成
    Try

      With sfd
        .Title = "ファイル出力先の選択"
        ' FilterIndex 1 preselects the .xls filter.
        .Filter = "Excelファイル(*.xls)|*.xls|すべてのファイル(*.*)|*.*"
        .FilterIndex = 1
        .FileName = str保存ファイル名
        .InitialDirectory = str保存先フォルダー  '保存先フォルダーの指定
        .RestoreDirectory = True
        'ダイアログを表示する
        If .ShowDialog() = DialogResult.OK Then
          'OKボタンがクリックされたとき、選択されたファイル名を設定する
          str保存ファイル名 = .FileName
          bolReturn = True
        End If
      End With

    Catch ex As Exception
      strエラー情報 = ex.Message
    Finally

    End Try

    Return bolReturn
  End Function

  '  <属性>   公開関数
  '  <機能>   使用するファイルの選択ダイアログを表示する
  Friend Function ファイル選択(ByVal str指定フォルダー As String, ByRef str指定ファイル名 As String) As Boolean
    Dim bolReturn As Boolean = False
    Dim ofd As New OpenFileDialog()

    With ofd
      .FileName = str指定ファイル名

      ' An empty folder string opens the dialog in the user's Documents folder.
      If str指定フォルダー.Length <> 0 Then .InitialDirectory = str指定フォルダー _
      Else .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments

      .Filter = "ＤＡＴファイル(*.dat)|*.dat|ＣＳＶファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
      ' 3 preselects the all-files filter, not .dat or .csv.
      .FilterIndex = 3
      .Title = "使用するファイルを選択してください"
      .RestoreDirectory = True
      .CheckFileExists = True '存在しないファイルの名前が指定されたとき警告を表示する
      .CheckPathExists = True '存在しないパスが指定されたとき警告を表示する

      If .ShowDialog() = DialogResult.OK Then

        str指定ファイル名 = .FileName
        bolReturn = True
      End If
    End With
    Return bolReturn

  End Function

End Class
