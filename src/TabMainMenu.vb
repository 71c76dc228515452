Imports System.Drawing
Imports System.Windows.Forms
''' <summary>
''' タブメインメニューを提供するコントロールです。
''' </summary>
''' <remarks>
''' このコントロールはタブ及びカードのデザイン制約に対応するために作成されています。
''' </remarks>
Public Class TabMainMenu
    Inherits Panel

#Region "公開列挙体"
    ''' <summary>
    ''' <see cref="TabMainMenu.TabButtonAlign"/>に設定可能なボタンの整列をしめす定数です。
    ''' <seealso cref="TabMainMenu.TabButtonAlign"/>
    ''' <seealso cref="TabMainMenuPage.ButtonAlign"/>
    ''' </summary>
    Public Enum ButtonAlignment
        ''' <summary>
        ''' The first word is the side of the page the tab buttons sit on, the second is the end of
        ''' that side where the row of buttons starts. LeftTop puts the buttons left of the pages,
        ''' stacked from the top.
        ''' </summary>
        LeftTop = 0
        LeftBottom = 1
        RightTop = 2
        RightBottom = 3
        TopLeft = 4
        TopRight = 5
        BottomLeft = 6
        BottomRight = 7
    End Enum
#End Region
#Region "公開定数"
    ''' <summary>
    ''' 暗黙の既定値を表す定数です。
    ''' </summary>
    ''' <remarks>
    ''' 列挙体と異なり、比較には使用できません。<br/>
    ''' あくまで初期化用の既定値として用意されています。
    ''' </remarks>
    Private Const DEFAULT_BUTTON_ALIGN As ButtonAlignment = ButtonAlignment.LeftTop
#End Region
#Region "既定定数"
    ''' <summary>
    ''' <see cref="System.Windows.Forms.Control"/>から継承された<see cref="Control.Width"/>の
    ''' 既定値を表す定数です。
    ''' </summary>
    ''' <remarks>
    ''' デザイナー上で配置されたコントロールのサイズを取得するには
    ''' <see cref="Control.Size"/>プロパティを使用してください。
    ''' </remarks>
    Private Const DEFAULT_WIDTH As Int32 = 810
    ''' <summary>
    ''' <see cref="System.Windows.Forms.Control"/>から継承された<see cref="Control.Height"/>の
    ''' 既定値を表す定数です。
    ''' </summary>
    ''' <remarks>
    ''' デザイナー上で配置されたコントロールのサイズを取得するには
    ''' <see cref="Control.Size"/>プロパティを使用してください。
    ''' </remarks>
    Private Const DEFAULT_HEIGHT As Int32 = 480
#End Region
#Region "宣言部"
    ''' <summary>
    ''' タブボタンの整列の設定を保持します。
    ''' </summary>
    Private mTabButtonAlign As ButtonAlignment
    ''' <summary>
    ''' <see cref="TabMainMenuPage"/>を管理するコレクションクラスへの参照を保持します。
    ''' </summary>
    Private mTabPages As TabMainMenuPageCollection
#End Region
#Region "コンストラクタ"
    ''' <summary>
    ''' 新しい <see cref="TabMainMenu"/>クラスのインスタンスを生成します。
    ''' </summary>
    Public Sub New()
        ' 描画周りの設定を行います。
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        ' コントロールサイズを設定します。
        Width = DEFAULT_WIDTH
        Height = DEFAULT_HEIGHT
        ' コレクションクラスの生成を行います。
        mTabPages = New TabMainMenuPageCollection(Me)
        ' タブボタンの整列の初期化を行います。
        mTabButtonAlign = DEFAULT_BUTTON_ALIGN
        ' The collection is still empty here, so this only stores the alignment and runs an empty
        ' layout pass.
        mTabPages.SetTabButtonAlignment(mTabButtonAlign)
    End Sub
#End Region
#Region "公開プロパティ"
    ''' <summary>
    ''' 選択されたタブの順序を取得します。
    ''' </summary>
    Public Property SelectedIndex() As Integer
        Get
            ' Reading this can change state. It unchecks every selected tab after the first and
            ' selects tab 0 when none is selected, so -1 comes back only when there are no tabs.
            Return getSelectedTabIndex()
        End Get
        Set(ByVal value As Integer)
            setSelectedTab(value)
        End Set
    End Property
    ''' <summary>
    ''' 各<see cref="TabMainMenuPage"/>のタブボタンの表示行列を設定するか、表示行列を返します。
    ''' </summary>
    Public Property TabButtonAlign() As ButtonAlignment
        Get
            Return mTabButtonAlign
        End Get
        Set(ByVal value As ButtonAlignment)
            ' Returning early on an unchanged value avoids laying out every page again.
            If mTabButtonAlign = value Then Exit Property
            mTabButtonAlign = value
            mTabPages.SetTabButtonAlignment(mTabButtonAlign)
        End Set
    End Property
    ''' <summary>
    '''  各<see cref="TabMainMenuPage"/>を管理するコレクションクラスを取得します。
    ''' </summary>
    Public Property TabPages() As TabMainMenuPageCollection
        Get
            Return mTabPages
        End Get
        Set(ByVal value As TabMainMenuPageCollection)
            mTabPages = value
        End Set
    End Property
#End Region
#Region "公開関数"
#End Region
#Region "オーバーライド関数および独自イベント関連"
    ''' <summary>
    ''' <see cref="Control"/>にコントロールが追加されたときに発生するイベントです。
    ''' </summary>
    ''' <param name="e">イベントの発生元情報と付帯情報をもつクラス</param>
    ''' <remarks>
    ''' ベースクラス <see cref="Control"/>から継承されたイベントです。
    ''' </remarks>
    Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
        ' 規定動作を行います。
        MyBase.OnControlAdded(e)
        ' 追加されたコントロールが<see cref="TabMainMenuPage"/>に一致するならばコレクションに追加します。
        If TypeOf e.Control Is TabMainMenuPage Then
            Dim objTabPage As TabMainMenuPage = DirectCast(e.Control, TabMainMenuPage)
            ' Adding through the collection puts the page into Controls, which raises this event
            ' again, and this check stops a second add. It also registers pages that are added to
            ' Controls directly.
            If Not mTabPages.Contains(objTabPage) Then mTabPages.Add(objTabPage)
        End If
    End Sub
#End Region
#Region "内部関数"
    ''' <summary>
    ''' 選択されたタブの順序を取得します。
    ''' </summary>
    ''' <returns>選択されたタブが存在すればそのタブの順序（0始まり）。
    ''' 選択されたタブがなければ-1。</returns>
    ''' <remarks>
    ''' コレクションクラスオブジェクト化は
    ''' ベースクラス <see cref="System.Collections.CollectionBase.List"/>が<see cref="ArrayList"/>クラス
    ''' のインスタンスであることを利用し、要素をキャストすることでアクセスしています。
    ''' </remarks>
    Private Function getSelectedTabIndex() As Int32
        Dim intIndex As Int32 = -1
        ' タブを検索し選択されたタブがあるか調べます。
        ' 1つ以上の選択されたタブがある場合は最初のタブ以外を非選択にします。
        For intCount As Int32 = 0 To mTabPages.Count - 1
            If intIndex < 0 Then
                If mTabPages(intCount).Selected Then intIndex = intCount
            Else
                mTabPages(intCount).Selected = False
            End If
        Next
        ' 選択されていない場合、0以上タブがあるならば最初のタブを選択して順序を0にします。
        If intIndex < 0 AndAlso mTabPages.Count > 0 Then intIndex = 0 : mTabPages(intIndex).Selected = True
        Return intIndex
    End Function
    ''' <summary>
    ''' 任意の順序のタブを選択状態にします。
    ''' </summary>
    ''' <param name="intIndex">選択状態にするタブの順序。</param>
    ''' <remarks>
    ''' <see cref="TabMainMenuPage.Selected"/>プロパティに<c>True</c>を設定することにより各タブに個別に設定できますが、
    ''' <paramref name="intIndex"/>の順序のタブを<c>True</c>、それ以外を<c>False</c>にし、
    ''' <paramref name="intIndex"/>の範囲外ならば補完された値にします。
    ''' </remarks>
    Private Sub setSelectedTab(ByVal intIndex As Int32)
        ' タブが無いならば抜けます。
        If mTabPages.Count <= 0 Then Exit Sub
        ' 順序が範囲外の時補完します。
        If intIndex < 0 Then
            ' Out-of-range values are clamped, not rejected. With 3 tabs, -5 selects 0 and 7
            ' selects 2.
            intIndex = 0
        ElseIf intIndex >= mTabPages.Count Then
            intIndex = mTabPages.Count - 1
        End If


        For intCount As Int32 = 0 To mTabPages.Count - 1
            ' The second equals sign is a comparison, so only the tab at intIndex ends up True.
            mTabPages(intCount).Selected = intIndex = intCount
        Next
    End Sub
#End Region
End Class
