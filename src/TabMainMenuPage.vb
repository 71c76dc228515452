Imports System.Drawing
Imports System.Windows.Forms
''' <summary>
''' <see cref="TabMainMenu"/>コントロールの子として使用されるコントロールです。
''' </summary>
Public Class TabMainMenuPage
    Inherits Panel
#Region "宣言部"
    ''' <summary>
    ''' The button is not a child of this panel. It is added to the panel's parent so it can sit
    ''' beside the panel, outside the panel's bounds.
    ''' </summary>
    Public WithEvents TabButton As RadioButton = Nothing
#End Region
#Region "公開定数"
    ''' <summary>
    ''' <see cref="TabButton"/>の既定の表示行列を示す定数です。
    ''' </summary>
    ''' <remarks>
    ''' 暗黙の既定値を表す定数です。
    ''' 列挙体と異なり、比較には使用できません。<br/>
    ''' あくまで初期化用の既定値として用意されています。
    ''' </remarks>
    Private Const DEFAULT_BUTTON_ALIGN As TabMainMenu.ButtonAlignment = TabMainMenu.ButtonAlignment.LeftTop
    ''' <summary>
    ''' <see cref="TabButton"/>の既定の<see cref="RadioButton.Width"/>を示す定数です。
    ''' </summary>
    ''' <remarks>
    ''' 暗黙の既定値を表す定数です。
    ''' </remarks>
    Private Const DEFAULT_BUTTON_WIDTH As Int32 = 190
    ''' <summary>
    ''' <see cref="TabButton"/>の既定の<see cref="RadioButton.Height"/>を示す定数です。
    ''' </summary>
    ''' <remarks>
    ''' 暗黙の既定値を表す定数です。
    ''' </remarks>
    Private Const DEFAULT_BUTTON_HEIGHT As Int32 = 60
    ''' <summary>
    ''' <see cref="TabButton"/>間の隙間の規定値を示す定数です。
    ''' </summary>
    ''' <remarks>
    ''' 暗黙の既定値を表す定数です。
    ''' </remarks>
    Private Const DEFAULT_BUTTON_MARGIN As Int32 = 10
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
    Private Const DEFAULT_PANEL_WIDTH As Int32 = 620
    ''' <summary>
    ''' <see cref="System.Windows.Forms.Control"/>から継承された<see cref="Control.Height"/>の
    ''' 既定値を表す定数です。
    ''' </summary>
    ''' <remarks>
    ''' デザイナー上で配置されたコントロールのサイズを取得するには
    ''' <see cref="Control.Size"/>プロパティを使用してください。
    ''' </remarks>
    Private Const DEFAULT_PANEL_HEIGHT As Int32 = 480
#End Region
#Region "宣言部"
    ''' <summary>
    ''' <see cref="TabButton"/>の配置を表す<see cref="TabMainMenu.ButtonAlignment"/>。
    ''' </summary>
    Private mButtonAlign As TabMainMenu.ButtonAlignment
    ''' <summary>
    ''' <see cref="TabButton"/>の隙間を表す<see cref="Int32"/>値。
    ''' </summary>
    Private mButtonMargin As Int32
    ''' <summary>
    ''' 配置計算に使用する、前にある<see cref="TabMainMenuPage"/>への参照。
    ''' </summary>
    ''' <remarks>
    ''' 前が無ければ<c>Nothing</c>。
    ''' </remarks>
    Private mBeforeTabPage As TabMainMenuPage
    ''' <summary>
    ''' この<see cref="TabMainMenuPage"/>の属する<see cref="TabMainMenu"/>上の座標を表す<see cref="Point"/>構造体。
    ''' </summary>
    ''' <remarks>
    ''' この<see cref="TabMainMenuPage"/>配置計算のときのみ手動で更新されます。
    ''' <see cref="AreaLocation"/>プロパティで外部から設定できます。
    ''' </remarks>
    Private mAreaLocation As Point
    ''' <summary>
    ''' この<see cref="TabMainMenuPage"/>と<see cref="TabButton"/>がもつ範囲を表す<see cref="Size"/>構造体。
    ''' </summary>
    ''' <remarks>
    ''' この<see cref="TabMainMenuPage"/>配置計算のときのみ手動で更新されます。
    ''' <see cref="AreaSize"/>プロパティとして外部に公開されます。
    ''' </remarks>
    Private mAreaSize As Size
#End Region
#Region "プロテクト変数列"
    ''' <summary>
    ''' <see cref="TabButton"/>のチェック状態が<c>True</c>の時に背景に描画する画像を保持します。
    ''' </summary>
    Private mButtonCheckedBackImage As Image
    ''' <summary>
    ''' <see cref="TabButton"/>のチェック状態が<c>False</c>の時に背景に描画する画像を保持します。
    ''' </summary>
    Private mButtonUnCheckedBackImage As Image
    ''' <summary>
    ''' <see cref="TabButton"/>のチェック状態が<c>True</c>の時の<see cref="RadioButton.BackgroundImage"/>の描画方法を保持します。
    ''' </summary>
    Private mButtonCheckedBackImageLayout As ImageLayout
    ''' <summary>
    ''' <see cref="TabButton"/>のチェック状態が<c>False</c>の時の<see cref="RadioButton.BackgroundImage"/>の描画方法を保持します。
    ''' </summary>
    Private mButtonUnCheckedBackImageLayout As ImageLayout
#End Region
#Region "コンストラクタ"
    Public Sub New()
        ' 描画周りの設定を行います。
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        ' 子コントロールの配置のための設定を行います。
        AutoScroll = True

        ' TabButtonの設定を行います。
        TabButton = New RadioButton
        With TabButton
            ' Button appearance makes the radio button look like a tab. All tab buttons share the
            ' TabMainMenu as parent, so checking one unchecks the others there.
            .Appearance = Appearance.Button
            .AutoSize = False
            .Cursor = Cursors.Hand
            .FlatStyle = FlatStyle.Flat
            .FlatAppearance.BorderColor = Color.Gray
            .FlatAppearance.BorderSize = 1
            .UseVisualStyleBackColor = False
            .Width = DEFAULT_BUTTON_WIDTH
            .Height = DEFAULT_BUTTON_HEIGHT
        End With

        ' 変数の設定を行います。
        mButtonCheckedBackImage = Nothing
        mButtonUnCheckedBackImage = Nothing
        mButtonCheckedBackImageLayout = ImageLayout.Stretch
        mButtonUnCheckedBackImageLayout = ImageLayout.Stretch
        mButtonAlign = DEFAULT_BUTTON_ALIGN
        mButtonMargin = DEFAULT_BUTTON_MARGIN
        ' Nothing on a structure gives an all-zero Point or Size. The layoutControlAction call
        ' below fills both.
        mAreaLocation = Nothing
        mAreaSize = Nothing
        mBeforeTabPage = Nothing

        ' パネルの設定を行います。
        Width = DEFAULT_PANEL_WIDTH
        Height = DEFAULT_PANEL_HEIGHT

        ' 配置に関する設定を行います。
        layoutControlAction()
    End Sub
#End Region
#Region "公開プロパティ"
    ''' <summary>
    ''' <see cref="TabButton"/>を含めた範囲を表す座標を取得または設定します。
    ''' </summary>
    ''' <remarks>
    ''' デザイナー上で配置されたコントロールの位置を取得するには
    ''' <see cref="Control.Location"/>プロパティを使用してください。
    ''' </remarks>
    Public Property AreaLocation() As Point
        Get
            Return mAreaLocation
        End Get
        Set(ByVal value As Point)
            ' Moves the panel by the distance between the requested area origin and the current
            ' one. Changing Left or Top re-runs layoutControlAction through OnLocationChanged. The
            ' two lines below then set the area origin to the requested value.
            Left += value.X - mAreaLocation.X
            Top += value.Y - mAreaLocation.Y
            mAreaLocation.X = value.X
            mAreaLocation.Y = value.Y
        End Set
    End Property
    ''' <summary>
    ''' <see cref="TabButton"/>を含めた範囲サイズを取得します。
    ''' <see cref="TabButton"/>が含まれるため
    ''' <see cref="Size"/>とは必ずしも一致しない事に注意してください。
    ''' </summary>
    Public ReadOnly Property AreaSize() As Size
        Get
            Return mAreaSize
        End Get
    End Property
    ''' <summary>
    ''' <see cref="TabButton"/>の表示行列を設定するか、表示行列を返します。
    ''' </summary>
    Public Property ButtonAlign() As TabMainMenu.ButtonAlignment
        Get
            Return mButtonAlign
        End Get
        Set(ByVal value As TabMainMenu.ButtonAlignment)
            ' An unchanged value skips the layout pass.
            If mButtonAlign = value Then Exit Property

            mButtonAlign = value
            layoutControlAction()
        End Set
    End Property
    ''' <summary>
    ''' <c>True</c>状態の<see cref="TabButton"/>の背景に描画する画像を設定するか、
    ''' 描画する背景の画像を返します。
    ''' </summary>
    ''' <remarks>
    ''' 内部フィールド<c>mButtonCheckedBackImage</c>にも同じ値を設定します。
    ''' </remarks>
    Public Property ButtonCheckedBackImage() As Image
        Get
            Return mButtonCheckedBackImage
        End Get
        Set(ByVal value As Image)
            mButtonCheckedBackImage = value
            ' The image reaches the button now only if it is checked. Otherwise it is kept and
            ' applied by TabButton_CheckedChanged.
            If TabButton.Checked Then TabButton.BackgroundImage = value
        End Set
    End Property
    ''' <summary>
    ''' <c>True</c>状態の<see cref="TabButton"/>の<see cref="RadioButton.BackgroundImage"/>の
    ''' 描画方法を設定するか、描画方法を返します。
    ''' </summary>
    Public Property ButtonCheckedBackImageLayout() As ImageLayout
        Get
            Return mButtonCheckedBackImageLayout
        End Get
        Set(ByVal value As ImageLayout)
            mButtonCheckedBackImageLayout = value
            If TabButton.Checked Then TabButton.BackgroundImageLayout = value
        End Set
    End Property
    Public ReadOnly Property ButtonHeight() As Int32
        Get
            Return TabButton.Height
        End Get
    End Property
    ''' <summary>
    ''' <see cref="TabButton"/>の<see cref="Control.Left"/>プロパティを返します。
    ''' </summary>
    ''' <remarks>
    ''' Leftプロパティ名称変更によるコンパイルエラーを防ぐことができます。
    ''' </remarks>
    Public ReadOnly Property ButtonLeft() As Int32
        Get
            Return TabButton.Location.X
        End Get
    End Property
    ''' <summary>
    ''' <see cref="TabButton"/>間の隙間を設定するか、隙間を返します。
    ''' </summary>
    ''' <remarks>
    ''' 前にあるタブが存在する場合のみ、この値の分の隙間を用意します。
    ''' </remarks>
    Public Property ButtonMargin() As Int32
        Get
            Return mButtonMargin
        End Get
        Set(ByVal value As Int32)
            If mButtonMargin = value Then Exit Property

            mButtonMargin = value
            layoutControlAction()
        End Set
    End Property
    ''' <summary>
    ''' <see cref="TabButton"/>の<see cref="Control.Top"/>プロパティを返します。
    ''' </summary>
    ''' <remarks>
    ''' Topプロパティ名称変更によるコンパイルエラーを防ぐことができます。
    ''' </remarks>
    Public ReadOnly Property ButtonTop() As Int32
        Get
            Return TabButton.Top
        End Get
    End Property
    ''' <summary>
    ''' <c>False</c>状態の<see cref="TabButton"/>の背景に描画する画像を設定するか、
    ''' 描画する背景の画像を返します。
    ''' </summary>
    ''' <remarks>
    ''' 内部フィールド<c>mButtonUnCheckedBackImage</c>にも同じ値を設定します。
    ''' </remarks>
    Public Property ButtonUnCheckedBackImage() As Image
        Get
            Return mButtonUnCheckedBackImage
        End Get
        Set(ByVal value As Image)
            mButtonUnCheckedBackImage = value

            ' A checked button keeps its current image. The stored one is applied when
            ' CheckedChanged unchecks it.
            If TabButton.Checked Then Exit Property
            TabButton.BackgroundImage = mButtonUnCheckedBackImage
        End Set
    End Property
    ''' <summary>
    ''' <c>False</c>状態の<see cref="TabButton"/>の<see cref="RadioButton.BackgroundImage"/>の
    ''' 描画方法を設定するか、描画方法を返します。
    ''' </summary>
    Public Property ButtonUnCheckedBackImageLayout() As ImageLayout
        Get
            Return mButtonUnCheckedBackImageLayout
        End Get
        Set(ByVal value As ImageLayout)
            mButtonUnCheckedBackImageLayout = value
            If TabButton.Checked Then Exit Property
            TabButton.BackgroundImageLayout = value
        End Set
    End Property
    ''' <summary>
    ''' タブの<see cref="RadioButton.Width"/>プロパティを返します。
    ''' </summary>
    ''' <remarks>
    ''' Widthプロパティ名称変更によるコンパイルエラーを防ぐことができます。
    ''' </remarks>
    Public ReadOnly Property ButtonWidth() As Int32
        Get
            Return TabButton.Width
        End Get
    End Property
    ''' <summary>
    ''' この<see cref="TabMainMenuPage"/>が選択されているかどうかを設定するか、
    ''' 状態を返します。
    ''' </summary>
    ''' <remarks>
    ''' タブボタン(<see cref="RadioButton"/>)の<see cref="RadioButton.Checked"/>
    ''' プロパティに値を設定します。
    ''' </remarks>
    Public Property Selected() As Boolean
        Get
            Return TabButton.Checked
        End Get
        Set(ByVal value As Boolean)
            ' Setting True on a RadioButton unchecks the other radio buttons in the same parent.
            ' CheckedChanged then shows this panel and hides the others.
            TabButton.Checked = value
        End Set
    End Property
    ''' <summary>
    ''' <see cref="TabText"/>のプロパティ名称変更によるコンパイルエラーを防ぐための
    ''' <see cref="Text"/>プロパティです。
    ''' </summary>
    ''' <remarks>
    ''' 使用は推奨されません。下位互換のための残存プロパティとしてください。
    ''' </remarks>
    Public Property TabText() As String
        Get
            Return Text
        End Get
        Set(ByVal value As String)
            Text = value
        End Set
    End Property
    ''' <summary>
    ''' <see cref="TabButton"/>に表示するテキストを設定するか、
    ''' <see cref="TabButton"/>に表示されているテキストを返します。
    ''' </summary>
    Public Overloads Property Text() As String
        Get
            ' This hides Control.Text. Code that holds the page as a Control or Panel gets the
            ' panel's own text, not the button's.
            Return TabButton.Text
        End Get
        Set(ByVal value As String)
            TabButton.Text = value
        End Set
    End Property
    ''' <summary>
    ''' <see cref="TabButton"/>の表示状態を設定するか、表示状態を返します。
    ''' </summary>
    Public Overloads Property Visible() As Boolean
        Get
            ' This hides Control.Visible and shows or hides the button; the panel follows through
            ' TabButton_VisibleChanged. Through a Control reference, the base property is used
            ' instead.
            Return TabButton.Visible()
        End Get
        Set(ByVal value As Boolean)
            TabButton.Visible = value
        End Set
    End Property
#End Region
#Region "公開関数"
    ''' <summary>
    ''' <see cref="TabMainMenuPage"/>で使用されているリソースをすべて解放します。
    ''' </summary>
    Public Overloads Sub Dispose()
        ' The button is removed from the parent before it is disposed, because the parent holds
        ' it, not this panel.
        If Not TabButton Is Nothing Then
            removeButton()
            TabButton.Dispose()
            TabButton = Nothing
        End If

        ' The IsDisposed guard lets this run more than once.
        If Not IsDisposed Then MyBase.Dispose()
    End Sub
    ''' <summary>
    ''' <see cref="TabMainMenu"/>内でのコントロール配置を行います。
    ''' </summary>
    ''' <param name="objBefore">挿入位置前にある<see cref="TabMainMenuPage"/>。
    ''' 前が無ければ<c>Nothing</c>。</param>
    Public Sub LayoutControl(ByRef objBefore As TabMainMenuPage)
        ' layoutControlAction reads the previous page's button position, so that page must already
        ' be laid out.
        mBeforeTabPage = objBefore
        layoutControlAction()
    End Sub
#End Region
#Region "オーバーライド関数および独自イベント関連"
    ''' <summary>
    ''' <see cref="Control.BackColor"/>プロパティが変更されたときに発生するイベントを処理します。
    ''' </summary>
    ''' <param name="e">イベントデータを格納している<see cref="EventArgs"/>を含む<see cref="EventArgs"/>。</param>
    ''' <remarks>
    ''' ベースクラス <see cref="System.Windows.Forms.Control"/>から継承されたイベントです。
    ''' </remarks>
    Protected Overrides Sub OnBackColorChanged(ByVal e As EventArgs)
        MyBase.OnBackColorChanged(e)

        ' The button is not a child, so it does not take BackColor or Enabled from this panel, and
        ' both are copied across.
        TabButton.BackColor = BackColor
    End Sub
    ''' <summary>
    ''' <see cref="Control.Enabled"/>プロパティが変更されたときに発生するイベントを処理します。
    ''' </summary>
    ''' <param name="e">イベントデータを格納している<see cref="EventArgs"/>を含む<see cref="EventArgs"/>。</param>
    ''' <remarks>
    ''' ベースクラス <see cref="System.Windows.Forms.Control"/>から継承されたイベントです。
    ''' </remarks>
    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        MyBase.OnEnabledChanged(e)
        TabButton.Enabled = Enabled
    End Sub
    ''' <summary>
    ''' <see cref="Control.Parent"/>プロパティ値が変更されたときに発生するイベントを処理します。
    ''' </summary>
    ''' <param name="e">イベントデータを格納している<see cref="EventArgs"/>を含む<see cref="EventArgs"/>。</param>
    ''' <remarks>
    ''' ベースクラス <see cref="System.Windows.Forms.Control"/>から継承されたイベントです。
    ''' </remarks>
    Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
        MyBase.OnParentChanged(e)

        If Not Parent Is Nothing Then
            ' The button joins the same parent, so both use the parent's coordinates. When the
            ' parent is cleared, the button is taken off the old parent.
            Parent.Controls.Add(TabButton)
        Else
            removeButton()
        End If

        layoutControlAction()
    End Sub
    ''' <summary>
    ''' <see cref="Control.Location"/>プロパティ値が変更されたときに発生するイベントを処理します。
    ''' </summary>
    ''' <param name="e">イベントデータを格納している<see cref="EventArgs"/>を含む<see cref="EventArgs"/>。</param>
    ''' <remarks>
    ''' ベースクラス <see cref="System.Windows.Forms.Control"/>から継承されたイベントです。
    ''' </remarks>
    Protected Overrides Sub OnLocationChanged(ByVal e As EventArgs)
        MyBase.OnLocationChanged(e)
        ' Moving or resizing the panel re-places only its own button. Later pages take up the
        ' change only at the next layoutTabPages pass.
        layoutControlAction()
    End Sub
    ''' <summary>
    ''' <see cref="Control.Size"/>プロパティの値が変更されたときに発生するイベントを処理します。
    ''' </summary>
    ''' <param name="e">イベントデータを格納している<see cref="EventArgs"/>を含む<see cref="EventArgs"/>。</param>
    ''' <remarks>
    ''' ベースクラス <see cref="System.Windows.Forms.Control"/>から継承されたイベントです。
    ''' </remarks>
    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
        MyBase.OnSizeChanged(e)
        layoutControlAction()
    End Sub
    ''' <summary>
    ''' <see cref="TabButton"/>の<see cref="RadioButton.CheckedChanged"/>が変更されたときに
    ''' 発生するイベントを処理します。
    ''' </summary>
    ''' <param name="e">イベントデータを格納している<see cref="EventArgs"/>を含む<see cref="EventArgs"/>。</param>
    ''' <remarks>
    ''' 親コントロール <see cref="TabMainMenu"/>上で配置されていたタブボタン(<see cref="RadioButton"/>)から
    ''' 継承されたイベントです。
    ''' </remarks>
    Private Sub TabButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
            Handles TabButton.CheckedChanged
        ' TabButtonのチェック状態に応じて背景画像と背景画像の描画方向を設定する。
        If TabButton.Checked Then
            TabButton.BackgroundImage = mButtonCheckedBackImage
            TabButton.BackgroundImageLayout = mButtonCheckedBackImageLayout
        Else
            TabButton.BackgroundImage = mButtonUnCheckedBackImage
            TabButton.BackgroundImageLayout = mButtonUnCheckedBackImageLayout
        End If

        ' The panel is visible only while its button is checked.
        MyBase.Visible = TabButton.Checked
    End Sub
    ''' <summary>
    ''' <see cref="TabButton"/>の<see cref="RadioButton.Size"/>プロパティの値が変更されたときに発生するイベントを処理します。
    ''' </summary>
    ''' <param name="e">イベントデータを格納している<see cref="EventArgs"/>を含む<see cref="EventArgs"/>。</param>
    ''' <remarks>
    ''' 親コントロール <see cref="TabMainMenu"/>上で配置されていたタブボタン(<see cref="RadioButton"/>)から
    ''' 継承されたイベントです。
    ''' </remarks>
    Private Sub TabButton_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabButton.SizeChanged
        layoutControlAction()
    End Sub
    ''' <summary>
    ''' <see cref="TabButton"/>の<see cref="RadioButton.Visible"/>プロパティの値が
    ''' 変更されたときに発生するイベントを処理します。
    ''' </summary>
    ''' <param name="e">イベントデータを格納している<see cref="EventArgs"/>を含む<see cref="EventArgs"/>。</param>
    ''' <remarks>
    ''' 親コントロール <see cref="TabMainMenu"/>上で配置されていたタブボタン(<see cref="RadioButton"/>)から
    ''' 継承されたイベントです。
    ''' </remarks>
    Private Sub TabButton_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) _
            Handles TabButton.VisibleChanged
        ' TabButtonが表示されるならばタブの表示をTabButtonのCheckedと一致させます。
        ' TabButtonが表示されないならばタブを非表示にします。
        If TabButton.Visible Then
            MyBase.Visible = TabButton.Checked
        Else
            ' A hidden button always hides its panel, even when checked.
            MyBase.Visible = False
        End If
    End Sub
#End Region
#Region "設定関数"
    ''' <summary>
    ''' <see cref="TabButton"/>の配置に関する設定を行います。
    ''' </summary>
    Private Sub layoutControlAction()
        If TabButton Is Nothing Then Exit Sub
        ' TabButtonの主軸位置を設定します。
        Select Case mButtonAlign
            Case TabMainMenu.ButtonAlignment.LeftTop, TabMainMenu.ButtonAlignment.LeftBottom
                ' On the main axis the button touches the panel edge on the alignment side. For
                ' LeftTop, a panel at Left 190 with a 190-wide button puts the button at Left 0.
                TabButton.Left = Left - TabButton.Width
            Case TabMainMenu.ButtonAlignment.RightTop, TabMainMenu.ButtonAlignment.RightBottom
                TabButton.Left = Left + Width
            Case TabMainMenu.ButtonAlignment.TopLeft, TabMainMenu.ButtonAlignment.TopRight
                TabButton.Top = Top - TabButton.Height
            Case TabMainMenu.ButtonAlignment.BottomLeft, TabMainMenu.ButtonAlignment.BottomRight
                TabButton.Top = Top + Height
        End Select

        ' TabButtonのその他軸位置を設定します。変数の初期化をします。
        Dim intBeforeOffsetX As Int32 = 0
        Dim intBeforeOffsetY As Int32 = 0
        Dim intBeforeWidth As Int32 = 0
        Dim intBeforeHeight As Int32 = 0
        ' Offsets are measured from the previous page's Left and Top, so they stay valid while
        ' pages share the same bounds.
        Dim intMargin As Int32
        ' 前のタブが存在する場合、
        If Not mBeforeTabPage Is Nothing Then
            ' 変数を前のタブの大きさに設定します。
            intBeforeOffsetX = mBeforeTabPage.ButtonLeft - mBeforeTabPage.Left
            intBeforeOffsetY = mBeforeTabPage.ButtonTop - mBeforeTabPage.Top
            intBeforeWidth = mBeforeTabPage.ButtonWidth
            intBeforeHeight = mBeforeTabPage.ButtonHeight
        End If

        ' 隙間を設定します。
        intMargin = 0
        ' The margin goes only between buttons, never before the first one.
        If Not mBeforeTabPage Is Nothing Then intMargin = mButtonMargin

        ' TabButtonの配置を行います。
        Select Case mButtonAlign
            Case TabMainMenu.ButtonAlignment.LeftTop, TabMainMenu.ButtonAlignment.RightTop
                ' For LeftTop with 60-high buttons, margin 10 and pages at Top 0, the first button
                ' gets Top 0. The second gets 0+0+60+10 = 70, and the third 70+60+10 = 140.
                TabButton.Top = Top + intBeforeOffsetY + intBeforeHeight + intMargin
            Case TabMainMenu.ButtonAlignment.LeftBottom, TabMainMenu.ButtonAlignment.RightBottom
                TabButton.Top = If(mBeforeTabPage Is Nothing, Top + Height, Top + intBeforeOffsetY) - TabButton.Height - intMargin
            Case TabMainMenu.ButtonAlignment.TopLeft, TabMainMenu.ButtonAlignment.BottomLeft
                TabButton.Left = Left + intBeforeOffsetX + intBeforeWidth + intMargin
            Case TabMainMenu.ButtonAlignment.TopRight, TabMainMenu.ButtonAlignment.BottomRight
                TabButton.Left = If(mBeforeTabPage Is Nothing, Left + Width, Left + intBeforeOffsetX) - TabButton.Width - intMargin
        End Select

        ' The area is the panel bounds widened by one button on the alignment side.
        mAreaLocation.X = Left
        mAreaLocation.Y = Top
        mAreaSize.Width = Width
        mAreaSize.Height = Height
        ' 全域の位置と大きさを設定します。
        Select Case mButtonAlign
            Case TabMainMenu.ButtonAlignment.LeftTop, TabMainMenu.ButtonAlignment.LeftBottom
                mAreaLocation.X = TabButton.Left
                ' With the defaults, a page at Left 190 gives an area at x 0 that is 190 + 620 =
                ' 810 wide, the default TabMainMenu width.
                mAreaSize.Width = TabButton.Width + Width
            Case TabMainMenu.ButtonAlignment.RightTop, TabMainMenu.ButtonAlignment.RightBottom
                mAreaSize.Width = TabButton.Width + Width
            Case TabMainMenu.ButtonAlignment.TopLeft, TabMainMenu.ButtonAlignment.TopRight
                mAreaLocation.Y = TabButton.Top
                mAreaSize.Height = TabButton.Height + Height
            Case TabMainMenu.ButtonAlignment.BottomLeft, TabMainMenu.ButtonAlignment.BottomRight
                mAreaSize.Height = TabButton.Height + Height
        End Select
    End Sub
#End Region
#Region "内部関数"
    ''' <summary>
    ''' <see cref="TabButton"/>を親コントロールから取り除きます。
    ''' </summary>
    Private Sub removeButton()
        ' Nothing is done if the button is already gone or has no parent.
        If Not TabButton Is Nothing AndAlso Not TabButton.Parent Is Nothing Then _
                TabButton.Parent.Controls.Remove(TabButton)
    End Sub
#End Region
End Class
