''' <summary>
''' <see cref="TabMainMenuPage"/>を管理するコレクションを提供するクラスです。
''' </summary>
Public Class TabMainMenuPageCollection
    Inherits System.Collections.CollectionBase
#Region "宣言部"
    ''' <summary>
    ''' 親コントロールへの参照を保持します。
    ''' </summary>
    Private mRootControl As TabMainMenu = Nothing
#End Region
#Region "コンストラクタ"
    ''' <summary>
    ''' 新しい <see cref="TabMainMenuPageCollection"/>クラスのインスタンスを生成します。
    ''' </summary>
    ''' <param name="ctrRoot">親コントロールへの参照
    ''' （<see cref="TabMainMenu"/>クラスのインスタンス）。</param>
    Public Sub New(ByVal ctrRoot As TabMainMenu)
        ' 親コントロールへの参照を設定します。
        mRootControl = ctrRoot
    End Sub
#End Region
#Region "公開プロパティ"
    ''' <summary>
    ''' 指定されたインデックスの要素を取得または設定します。
    ''' </summary>
    ''' <param name="intIndex">取得または設定する要素の0から始まるインデックス。</param>
    ''' <remarks>
    ''' 静的な要素の総数を保持する<see cref="System.Collections.CollectionBase.Count"/>プロパティとは異なり、
    ''' コレクションインデックスおよびイーチループ構文で使用します。
    ''' </remarks>
    Default Public Property Item(ByVal intIndex As Int32) As TabMainMenuPage
        Get
            Return DirectCast(List(intIndex), TabMainMenuPage)
        End Get
        Set(ByVal value As TabMainMenuPage)
            ' The new page is inserted and the old page removed, so the insert and remove hooks
            ' add the new page to the parent, dispose the old one and lay out the pages.
            If List(intIndex) Is value Then Return
            Me.Insert(intIndex, value)
            RemoveAt(intIndex + 1)
        End Set
    End Property
#End Region
#Region "公開関数"
    ''' <summary>
    ''' <see cref="TabMainMenuPage"/>をコレクションの末尾に追加します。
    ''' </summary>
    ''' <param name="objTabPage">コレクションに追加するタブ（<see cref="TabMainMenuPage"/>クラスのインスタンス）。</param>
    ''' <returns>引数 <paramref name="objTabPage"/>が追加されたインデックス。</returns>
    Public Function Add(ByVal objTabPage As TabMainMenuPage) As Int32
        ' This raises OnInsertComplete, which adds the page to the parent control, lays out all
        ' pages and selects tab 0.
        Return List.Add(objTabPage)
    End Function
    ''' <summary>
    ''' <see cref="TabMainMenuPage"/>がコレクションに含まれるかどうかを判断します。
    ''' </summary>
    ''' <param name="objTabPage">コレクションに含まれるか確認するタブ（<see cref="TabMainMenuPage"/>クラスのインスタンス）。</param>
    ''' <returns>引数 <paramref name="objTabPage"/>が<see cref="TabMainMenuPageCollection"/>の要素ならば<c>True</c>、
    ''' それ以外ならば<c>False</c>。</returns>
    Public Function Contains(ByVal objTabPage As TabMainMenuPage) As Boolean
        Return List.Contains(objTabPage)
    End Function
    ''' <summary>
    ''' 特定のオブジェクトのコレクション内のインデックスを検索します。
    ''' </summary>
    ''' <param name="objTabPage">コレクション内で検索するタブ（<see cref="TabMainMenuPage"/>クラスのインスタンス）。</param>
    ''' <returns>コレクション内のタブ（<see cref="TabMainMenuPage"/>クラスのインスタンス）の0から始まるインデックス。
    ''' コレクション内にタブ（<see cref="TabMainMenuPage"/>クラスのインスタンス）が存在しないならば-1。</returns>
    Public Function IndexOf(ByVal objTabPage As TabMainMenuPage) As Int32
        Return List.IndexOf(objTabPage)
    End Function
    ''' <summary>
    ''' <see cref="TabMainMenuPage"/>をコレクションの指定されたインデックスに挿入します。
    ''' </summary>
    ''' <param name="intIndex">挿入するオブジェクトの0から始まるインデックス。</param>
    ''' <param name="objTabPage">コレクションに追加するタブ（<see cref="TabMainMenuPage"/>クラスのインスタンス）。</param>
    Public Sub Insert(ByVal intIndex As Int32, ByVal objTabPage As TabMainMenuPage)
        Me.List.Insert(intIndex, objTabPage)
    End Sub
    ''' <summary>
    ''' 特定のオブジェクトをコレクションから削除します。
    ''' </summary>
    ''' <param name="objTabPage">コレクションから削除するタブ（<see cref="TabMainMenuPage"/>クラスのインスタンス）。</param>
    Public Sub Remove(ByVal objTabPage As TabMainMenuPage)
        List.Remove(objTabPage)
    End Sub
    ''' <summary>
    ''' 要素が挿入されたあと実行する操作を実行します。
    ''' </summary>
    ''' <param name="index">新しい要素が挿入されていたインデックス。</param>
    ''' <param name="value">挿入された<see cref="Object"/>。</param>
    Protected Overrides Sub OnInsertComplete( _
            ByVal index As Int32, ByVal value As Object)
        ' 親コントロールが存在するならば挿入されたタブ（<see cref="TabMainMenuPage"/>クラスのインスタンス）をコントロールに追加し、
        ' 隣接するタブがあればその大きさと位置を挿入されたタブに設定します。
        If Not mRootControl Is Nothing Then
            Dim objTemp As TabMainMenuPage = DirectCast(value, TabMainMenuPage)
            Dim objBefore As TabMainMenuPage = Nothing
            ' 挿入されたインデックスが0より大きい場合
            If index > 0 Then
                ' The new page copies its button size and bounds from a neighbour. That is the
                ' previous page, or the next one when it is inserted at index 0 and others exist.
                objBefore = Item(index - 1)
            ElseIf List.Count > 1 Then
                objBefore = Item(index + 1)
            End If
            ' 挿入前の要素がある場合
            If objBefore IsNot Nothing Then
                With objTemp
                    .TabButton.Width = objBefore.TabButton.Width
                    .TabButton.Height = objBefore.TabButton.Height
                    .Left = objBefore.Left
                    .Top = objBefore.Top
                    .Width = objBefore.Width
                    .Height = objBefore.Height
                End With
            Else
                ' A lone page is moved so its whole area, button included, starts at 0,0. With the
                ' default 190-wide button on the left, the page shifts right by 190.
                objTemp.AreaLocation = New Point(0, 0)
            End If
            ' The page is already in the list here, so the Contains check in
            ' TabMainMenu.OnControlAdded keeps it from being added twice.
            mRootControl.Controls.Add(objTemp)
        End If

        ' 規定動作を行います。
        MyBase.OnInsertComplete(index, value)
        ' 親コントロールが存在するならばタブを再配置し、インデックス0のタブを選択します。
        If Not mRootControl Is Nothing Then
            layoutTabPages()
            ' Every insert resets the selection to the first tab.
            mRootControl.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' 要素が削除されたあと実行する操作を実行します。
    ''' </summary>
    ''' <param name="index">要素が削除されていたインデックス。</param>
    ''' <param name="value">削除された<see cref="Object"/>。</param>
    Protected Overrides Sub OnRemoveComplete( _
            ByVal index As Int32, ByVal value As Object)
        ' This runs for Remove and RemoveAt. Clear goes through OnClear instead and does not reach
        ' this code.
        Dim objTemp As TabMainMenuPage = DirectCast(value, TabMainMenuPage)
        ' コントロールが存在するならばコントロールから取り除き、破棄します。
        If Not objTemp.Parent Is Nothing Then objTemp.Parent.Controls.Remove(objTemp)
        ' objTemp is typed as TabMainMenuPage, so its own Dispose runs, which also takes the tab
        ' button off the parent and disposes it. A removed page cannot be added again.
        If Not objTemp.IsDisposed Then objTemp.Dispose()
        objTemp = Nothing

        ' 規定動作を行います。
        MyBase.OnRemoveComplete(index, value)
        ' 1つ以上空ではないならば、タブを再配置し、削除されたインデックスの前のインデックスのタブを選択します。
        If (List.Count > 0) AndAlso Not (mRootControl Is Nothing) Then
            layoutTabPages()
            ' Selects the tab before the removed one. Removing index 2 selects 1, and removing
            ' index 0 selects the new first tab.
            mRootControl.SelectedIndex = Math.Max(index - 1, 0)
        End If
    End Sub
#End Region
#Region "内部関数"
    ''' <summary>
    ''' 各<see cref="TabMainMenuPage"/>のタブボタンの表示行列を設定します。
    ''' </summary>
    ''' <param name="intButtonAlignment">タブボタンの表示行列を示す定数。</param>
    Public Sub SetTabButtonAlignment(ByRef intButtonAlignment As TabMainMenu.ButtonAlignment)
        ' ボタン整列を設定します。
        For intCount As Int32 = 0 To List.Count - 1
            DirectCast(List(intCount), TabMainMenuPage).ButtonAlign = intButtonAlignment
        Next
        ' タブを再配置します。
        layoutTabPages()
    End Sub
    ''' <summary>
    ''' 各<see cref="TabMainMenuPage"/>の配置を行います。
    ''' </summary>
    Private Sub layoutTabPages()
        Dim objBefore As TabMainMenuPage = Nothing
        ' 各タブのページの状態を再設定します。
        ' <see cref="TabMainMenuPage.LayoutControl"/>の第1引数は配置に必要な情報を保持します。
        For intCount As Int32 = 0 To List.Count - 1
            With DirectCast(List(intCount), TabMainMenuPage)
                ' Each page places its button after the previous page's button, so pages must be
                ' laid out in list order.
                .LayoutControl(objBefore)
                objBefore = DirectCast(List(intCount), TabMainMenuPage)
                ' フォーカスの順序を再設定します。
                .TabIndex = intCount * 2
                .TabButton.TabIndex = .TabIndex + 1
            End With
        Next
    End Sub
#End Region
End Class
