' Shows a modal message box that measures and paints its own icon, main text and secondary source
' text, with an optional read-only details box and one or two buttons. Callers either set
' properties and call Show, or use the Show, ShowInformation and ShowQuestion overloads, which set
' those properties and then call Show. Show measures the strings and stores drawing rectangles,
' fonts and a brush in fields. It then sizes the form and places the buttons, runs ShowDialog, and
' afterwards clears the message fields when MessageClear is set; OnPaint draws from the fields
' Show prepared. Button clicks, F1/F12 and the configurable letter keys all end in
' actionButtonClick, which records the configured DialogResult in ResultMessage and closes the
' form. One instance can be shown again, because fonts and brush are rebuilt on each Show and
' ShowQuestion restores the default captions and keys when it returns.
Imports System.Windows.Forms
Imports System.Drawing

Imports System.Reflection

Public Class MessageDialog
    Inherits Form

    ''' <summary>
    ''' The MessageText and MessageSource setters replace every occurrence of this character with a
    ''' newline, so multi-line messages can be written as one-line literals; the character itself
    ''' can therefore never appear literally in those texts.
    ''' </summary>
    Public Const TEXT_CRLF As String = "↓"

    ''' <summary>
    ''' Used for the icon position and the wrap-width limits only; the text areas, details box and
    ''' buttons use a literal 8 for the same spacing, so changing this constant alone does not move
    ''' them.
    ''' </summary>
    Private Const INNER_MAGIN As Integer = 8
    ''' <summary>
    ''' Width budget for wrapping text: with no icon the wrap width is 600 - 16 = 584; with a
    ''' 32-pixel icon beside the text it is 600 - 32 - 24 = 544.
    ''' </summary>
    Private Const INNER_LIMIT_WIDTH As Integer = 600
    Private Const INNER_LIMIT_HEIGHT As Integer = 550
    ''' <summary>
    ''' Besides sizing the buttons, this also caps the OK-to-Cancel span in Show at OK width + this
    ''' + Cancel width, which is 300 with the default sizes.
    ''' </summary>
    Private Const BUTTON_WIDTH As Integer = 100
    Private Const BUTTON_HEIGHT As Integer = 28
    Private Const BUTTON_FONT_SIZE As Integer = 12
    ''' <summary>
    ''' Smaller font used when setButtonObject appends the function-key name to a caption, so the
    ''' longer text still fits the 100-pixel button.
    ''' </summary>
    Private Const BUTTON_FONT_SIZE_KEY As Integer = 10
    ''' <summary>
    ''' Serves twice in Show: as the minimum gap between OK and Cancel when measuring the button
    ''' row, and as extra height added above the buttons.
    ''' </summary>
    Private Const BUTTON_MAGIN As Integer = 32
    Private Const BUTTON_MAGIN_MAX As Integer = 100

    Private Const BUTTON_TEXT_OK As String = "OK"
    Private Const BUTTON_TEXT_CANCEL As String = "キャンセル"
    Private Const BUTTON_TEXT_YES As String = "はい"
    Private Const BUTTON_TEXT_NO As String = "いいえ"

    ''' <summary>
    ''' These function keys act in OnKeyDown on the key code alone, so modifiers are ignored and
    ''' they work whatever the letter-key settings are.
    ''' </summary>
    Private Const BUTTON_KEY_FIX_OK As Keys = Keys.F1
    Private Const BUTTON_KEY_FIX_CANCEL As Keys = Keys.F12

    ''' <summary>
    ''' Default letter keys; SetButtonDefault restores the O/C pair and SetButtonForQuestion swaps
    ''' in Y/N.
    ''' </summary>
    Private Const BUTTON_KEY_TEXT_OK As Keys = Keys.O
    Private Const BUTTON_KEY_TEXT_CANCEL As Keys = Keys.C
    Private Const BUTTON_KEY_TEXT_YES As Keys = Keys.Y
    Private Const BUTTON_KEY_TEXT_NO As Keys = Keys.N


    ''' <summary>
    ''' Initial size of the details box; Show later stretches its width to the dialog's client width
    ''' minus 8 pixels on each side, while the height stays 200.
    ''' </summary>
    Private Const DETAILS_WIDTH As Integer = 400
    Private Const DETAILS_HEIGHT As Integer = 200


    'Frontプロパティ
    Protected ButtonOK As Button = Nothing
    Protected ButtonCancel As Button = Nothing
    ''' <summary>
    ''' Created lazily by createTextDetails the first time details are shown and then kept for
    ''' reuse, being removed from Controls when a later Show has no details.
    ''' </summary>
    Protected TextDetails As TextBox = Nothing

    Private mMessageIcon As Icon = Nothing
    ''' <summary>
    ''' These message fields are what Show measures and OnPaint draws; when mMessageClear is True,
    ''' Show sets icon, text, source and details back to Nothing after the dialog closes.
    ''' </summary>
    Private mMessageText As String = Nothing
    Private mMessageSource As String = Nothing
    Private mMessageSourceVisible As Boolean = True
    ''' <summary>
    ''' Title, sound, colors, Cancel visibility and result values are not part of this clearing and
    ''' carry over to the next Show.
    ''' </summary>
    Private mMessageClear As Boolean = True
    Private mMessageDetails As String = Nothing

    ''' <summary>
    ''' Handed to MessageEffector.PlaySound from OnShown each time the dialog appears.
    ''' </summary>
    Private mSoundKind As SoundKind = SoundKind.NONE
    Private mSoundLocation As String = String.Empty

    ''' <summary>
    ''' Hiding Cancel through CancelVisible forces mFocusSetOk back to True; Show turns mFocusSetOk
    ''' into the buttons' TabIndex order, which OnShown uses to pick the focused button.
    ''' </summary>
    Private mCancelVisible As Boolean = False
    Private mFocusSetOk As Boolean = True

    ''' <summary>
    ''' The values actionButtonClick copies into mResultMessage for the OK and Cancel buttons;
    ''' ShowQuestion resets them to OK/Cancel before showing.
    ''' </summary>
    Private mResultOK As DialogResult = DialogResult.OK
    Private mResultCancel As DialogResult = DialogResult.Cancel
    ''' <summary>
    ''' Show resets this to None on entry, so after the dialog closes it holds the value of the
    ''' button that was pressed, or None when the form closed another way.
    ''' </summary>
    Private mResultMessage As DialogResult = DialogResult.None

    ''' <summary>
    ''' Selects which button event counts: True lets the Click handler act, False lets only the
    ''' MouseClick handler act; the function and letter keys in OnKeyDown work either way.
    ''' </summary>
    Private mEnterClick As Boolean = True

    ''' <summary>
    ''' Computed by Show from the measured strings and read by OnPaint; a zero width or height means
    ''' OnPaint skips that string.
    ''' </summary>
    Private mDrawAreaText As New RectangleF
    Private mDrawAreaSource As New RectangleF

    ''' <summary>
    ''' Created once in the constructor and shared by both buttons; setButtonObject switches a
    ''' button between them.
    ''' </summary>
    Private mFontButton As Font = Nothing
    Private mFontButtonKey As Font = Nothing

    ''' <summary>
    ''' Owned by the dialog: Show disposes and recreates these and the brush on every call, so they
    ''' follow the current Font and ForeColor.
    ''' </summary>
    Private mFontText As Font = Nothing
    Private mFontSource As Font = Nothing

    Private mTextBrush As Brush = Nothing

    Private mKeyTextButtonOK As Keys = BUTTON_KEY_TEXT_OK
    Private mKeyTextButtonCancel As Keys = BUTTON_KEY_TEXT_CANCEL
    ''' <summary>
    ''' When True, a letter key acts only with Ctrl held and Shift and Alt released.
    ''' </summary>
    Private mKeyTextButtonNeedControl As Boolean = True


    ''' <summary>
    ''' Resolves a dialog title with no explicit title, using the owner caption or the assembly
    ''' title.
    ''' </summary>
    Public Shared Function GetTiteText(ByRef frmOwner As Form) As String
        Return GetTiteText(frmOwner, Nothing)
    End Function
    Public Shared Function GetTiteText(ByRef frmOwner As Form, ByRef strTitle As String) As String
        ' Resolution order: a non-empty explicit title wins, then the owner's caption if it is not
        ' blank, then the AssemblyTitle attribute of the executing assembly.
        If Not String.IsNullOrEmpty(strTitle) Then Return strTitle
        If frmOwner IsNot Nothing Then
            ' The trim only tests for blank captions; the caption is returned with its original
            ' spacing.
            If frmOwner.Text.Trim.Length > 0 Then Return frmOwner.Text
        End If
        Return DirectCast(Attribute.GetCustomAttribute(Assembly.GetExecutingAssembly, GetType(AssemblyTitleAttribute)), AssemblyTitleAttribute).Title
    End Function

    'Shadowプロパティ
    ''' <summary>
    ''' ボタンの背景色
    ''' </summary>
    ''' <remarks>
    ''' ボタンの背景色を設定する場合は、OK及びCancelボタン両方に対して、同じカラーを割り当てます。
    ''' </remarks>
    Public Property ButtonBackColor() As Color
        Get
            ' The getter reports the OK button only, so a color set directly on ButtonCancel is
            ' not reflected here; the same holds for the image and fore color below.
            Return Me.ButtonOK.BackColor
        End Get
        Set(ByVal value As Color)
            Me.ButtonOK.BackColor = value
            Me.ButtonCancel.BackColor = value
        End Set
    End Property
    ''' <summary>
    ''' ボタンの背景画像
    ''' </summary>
    ''' <remarks>
    ''' ボタンの背景画像を設定する場合は、OK及びCancelボタン両方に対して、同じイメージを割り当てます。
    ''' </remarks>
    Public Property ButtonBackImage() As Image
        Get
            Return Me.ButtonOK.BackgroundImage
        End Get
        Set(ByVal value As Image)
            Me.ButtonOK.BackgroundImage = value
            Me.ButtonCancel.BackgroundImage = value
        End Set
    End Property
    ''' <summary>
    ''' ボタンの前景色
    ''' </summary>
    ''' <remarks>
    ''' ボタンの前景色を設定する場合は、OK及びCancelボタン両方に対して、同じカラーを割り当てます。
    ''' </remarks>
    Public Property ButtonForeColor() As Color
        Get
            Return Me.ButtonOK.ForeColor
        End Get
        Set(ByVal value As Color)
            Me.ButtonOK.ForeColor = value
            Me.ButtonCancel.ForeColor = value
        End Set
    End Property

    'Instance作成

    Public Sub New()
        ' The constructor builds the fixed chrome, the two buttons and their event wiring; the
        ' text, icon and layout are produced later by Show.
        MyBase.New()

        'EtuFormオーナー系プロパティー設定
        Me.Font = New Font(Me.Font.FontFamily, BUTTON_FONT_SIZE, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = Nothing
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ControlBox = False
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        ' Default caption; ShowInformation and ShowQuestion overwrite it through GetTiteText, and
        ' the title overload of Show sets it directly.
        Me.Text = My.Application.Info.Title

        'Messageオーナー系プロパティー設定
        Me.KeyPreview = True

        'ボタン設定の外部リソースを作成
        Me.mFontButton = New Font(Me.Font.FontFamily, BUTTON_FONT_SIZE, FontStyle.Regular)
        ' Both button fonts use the family of the dialog font set just above, so the captions
        ' match the message text.
        Me.mFontButtonKey = New Font(Me.Font.FontFamily, BUTTON_FONT_SIZE_KEY, FontStyle.Regular)

        'ボタン設定
        Me.ButtonOK = New Button
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Text = BUTTON_TEXT_OK
        Me.ButtonOK.Font = Me.mFontButton
        Me.ButtonOK.Size = New Size(BUTTON_WIDTH, BUTTON_HEIGHT)
        Me.ButtonOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonOK.TabIndex = 0
        ' OK gets TabIndex 0 and Cancel 1 here, but Show reassigns both on every call according to
        ' FocusSetOk.
        Me.Controls.Add(Me.ButtonOK)
        '
        Me.ButtonCancel = New Button
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Text = BUTTON_TEXT_CANCEL
        Me.ButtonCancel.Font = Me.ButtonOK.Font
        Me.ButtonCancel.Size = Me.ButtonOK.Size
        Me.ButtonCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonCancel.TabIndex = Me.ButtonOK.TabIndex + 1
        ' Cancel starts hidden to match mCancelVisible = False; Show sets its visibility from
        ' mCancelVisible each time.
        Me.ButtonCancel.Visible = False
        Me.Controls.Add(Me.ButtonCancel)
        '
        Me.mKeyTextButtonOK = BUTTON_KEY_TEXT_OK
        Me.mKeyTextButtonCancel = BUTTON_KEY_TEXT_CANCEL
        Me.mKeyTextButtonNeedControl = True
        'イベント取込
        AddHandler Me.ButtonOK.Click, AddressOf Me.onButtonClick
        AddHandler Me.ButtonCancel.Click, AddressOf Me.onButtonClick
        AddHandler Me.ButtonOK.MouseClick, AddressOf Me.onButtonMouseClick
        AddHandler Me.ButtonCancel.MouseClick, AddressOf Me.onButtonMouseClick

    End Sub

    'Publicプロパティ
    ''' <summary>
    ''' キャンセルボタンの表示/非表示
    ''' </summary>
    ''' <value>True:表示 / False:非表示</value>
    ''' <returns>True:表示中 / False:非表示中</returns>
    ''' <remarks>
    ''' 当初(標準設定時)は、非表示となります。
    ''' 非表示の場合は、フォーカスはつねにOKボタンに当たっています。
    ''' </remarks>
    Public Property CancelVisible() As Boolean
        Get
            Return mCancelVisible
        End Get
        Set(ByVal value As Boolean)
            mCancelVisible = value
            ' Because hiding Cancel resets the focus flag, callers that set both should set
            ' CancelVisible first and FocusSetOk after it, as the Show overloads do.
            If value = False Then Me.mFocusSetOk = True
        End Set
    End Property
    ''' <summary>
    ''' ボタン切替(クリック)方法
    ''' </summary>
    ''' <value>True:Enter押下 / False:MouseClick</value>
    ''' <returns>True:Enter押下 / False:MouseClick</returns>
    ''' <remarks>
    ''' 初期設定はEnter押下です。
    ''' </remarks>
    Public Property EnterClick() As Boolean
        Get
            Return mEnterClick
        End Get
        Set(ByVal value As Boolean)
            ' Click fires for mouse presses and for Enter/Space on a focused button, while
            ' MouseClick fires only for the mouse; False therefore ignores Enter and Space on the
            ' buttons.
            mEnterClick = value
        End Set
    End Property
    ''' <summary>
    ''' フォーカス設定がShowメソッド実行時にOKボタンに来るか
    ''' </summary>
    ''' <value>True:OK / False:Cancel</value>
    ''' <returns>True:OK / False:Cancel</returns>
    ''' <remarks>
    ''' 初期設定では、フォーカスはOKボタンとなっています。
    ''' </remarks>
    Public Property FocusSetOk() As Boolean
        Get
            Return Me.mFocusSetOk
        End Get
        Set(ByVal value As Boolean)
            ' Show maps True to OK at TabIndex 0 and False to Cancel at TabIndex 0, and OnShown
            ' focuses whichever holds index 0.
            Me.mFocusSetOk = value
        End Set
    End Property
    ''' <summary>
    ''' キャンセルボタンの押下キー
    ''' </summary>
    ''' <value>キーコード</value>
    ''' <returns>キーコード</returns>
    ''' <remarks>
    ''' 初期設定はC(キャンセル時)とする
    ''' </remarks>
    Public Property KeyTextButtonCancel() As Keys
        Get
            Return Me.mKeyTextButtonCancel
        End Get
        Set(ByVal value As Keys)
            Me.mKeyTextButtonCancel = value
        End Set
    End Property
    ''' <summary>
    ''' OK及びCancelボタンの押下キーを使用する場合にCtrlキーを同時押下を必要とするか
    ''' </summary>
    ''' <value>True:Ctrl必要 / False:Ctrl不要</value>
    ''' <returns>True:Ctrl必要 / False:Ctrl不要</returns>
    ''' <remarks>
    ''' 初期設定ではCtrlキーを必要としています。
    ''' </remarks>
    Public Property KeyTextButtonNeedControl() As Boolean
        Get
            Return Me.mKeyTextButtonNeedControl
        End Get
        Set(ByVal value As Boolean)
            Me.mKeyTextButtonNeedControl = value
        End Set
    End Property
    ''' <summary>
    ''' OKボタンの押下キー
    ''' </summary>
    ''' <value>キーコード</value>
    ''' <returns>キーコード</returns>
    ''' <remarks>
    ''' 初期設定はO(OKの時)とする
    ''' </remarks>
    Public Property KeyTextButtonOK() As Keys
        Get
            Return Me.mKeyTextButtonOK
        End Get
        Set(ByVal value As Keys)
            Me.mKeyTextButtonOK = value
        End Set
    End Property
    ''' <summary>
    ''' メッセージダイアログアイコンのクリア有無
    ''' </summary>
    ''' <value>True:クリアする / False:クリアしない</value>
    ''' <returns>True:クリアする / False:クリアしない</returns>
    ''' <remarks>
    ''' 初期設定ではクリアする設定となっています。
    ''' </remarks>
    Public Property MessageClear() As Boolean
        Get
            Return mMessageClear
        End Get
        Set(ByVal value As Boolean)
            ' ShowInformation and ShowQuestion force this to True, so only direct calls to Show
            ' can keep the message fields between displays.
            mMessageClear = value
        End Set
    End Property
    ''' <summary>
    ''' メッセージダイアログの詳細情報
    ''' </summary>
    ''' <value>詳細情報文字列</value>
    ''' <returns>詳細情報文字列</returns>
    ''' <remarks>
    ''' ShowInformationメソッド実行中は。この記述は無視されます。
    ''' </remarks>
    Public Property MessageDetails() As String
        Get
            Return mMessageDetails
        End Get
        Set(ByVal value As String)
            mMessageDetails = value
        End Set
    End Property
    ''' <summary>
    ''' メッセージ表示のアイコン設定
    ''' </summary>
    ''' <value>表示アイコン</value>
    ''' <returns>表示アイコン</returns>
    ''' <remarks>
    ''' ここに指定がされていない場合は、アイコンは表示されません。
    ''' ShowInformationメソッド実行中は、ここへの入力は無視されます。
    ''' </remarks>
    Public Property MessageIcon() As Icon
        Get
            Return mMessageIcon
        End Get
        Set(ByVal value As Icon)
            mMessageIcon = value
        End Set
    End Property
    ''' <summary>
    ''' メッセージ本文のあとに表示される追加文字列
    ''' </summary>
    ''' <value>追加文字列</value>
    ''' <returns>追加文字列</returns>
    ''' <remarks>
    ''' この文字列はアイコンに隣接して表示可能ですが、メッセージ本文と同じ行には表示されません。
    ''' 本プロパティは、MessageSourceVisibleプロパティがTrueの場合は、
    ''' ShowInformationメソッドが実行されても有効です。
    ''' </remarks>
    Public Property MessageSource() As String
        Get
            Return mMessageSource
        End Get
        Set(ByVal value As String)
            If value IsNot Nothing Then
                ' Nothing is stored as is; any other value has each TEXT_CRLF converted to a
                ' newline before it is measured and drawn.
                mMessageSource = value.Replace(TEXT_CRLF, ControlChars.NewLine)
            Else
                mMessageSource = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' MessageSourceプロパティに記述されている文字列を
    ''' メッセージ中に表示するかを設定する
    ''' </summary>
    ''' <value>True: 表示 / False: 非表示</value>
    ''' <returns>True: 表示 / False: 非表示</returns>
    ''' <remarks>
    ''' デフォルトはTrueとされている
    ''' ShowInformationメソッドが実行された場合は、
    ''' ここでどのような設定であっても強制的に非表示とされる
    ''' </remarks>
    Public Property MessageSourceVisible() As Boolean
        Get
            Return mMessageSourceVisible
        End Get
        Set(ByVal value As Boolean)
            mMessageSourceVisible = value
        End Set
    End Property
    ''' <summary>
    ''' メッセージダイアログの表示本体設定
    ''' </summary>
    ''' <value>表示したいテキスト文字列</value>
    ''' <returns>設定された文字列</returns>
    ''' <remarks>
    ''' ShowInformationメソッド実行中は、本プロパティの内容で表示されます。
    ''' 表示される文字列中に改行を表示したい場合(複数行にするには、
    ''' TEXT_CRLF定数または、"↓"をセットしてください。
    ''' (ただし、メッセージ位置計算上、実際の改行がかかる場所によっては、
    ''' MessageSourceプロパティに直接表示が強制実施されてしまう場合があります。
    ''' </remarks>
    Public Property MessageText() As String
        Get
            Return mMessageText
        End Get
        Set(ByVal value As String)
            If value IsNot Nothing Then
                ' Same conversion as MessageSource. Wrapping is then decided by MeasureString in
                ' Show, which is why a long first line can be pushed below the icon as described
                ' above.
                mMessageText = value.Replace(TEXT_CRLF, ControlChars.NewLine)
            Else
                mMessageText = value
            End If

        End Set
    End Property
    ''' <summary>
    ''' メッセージダイアログ選択結果(Cancelボタン時に返る値)
    ''' </summary>
    ''' <value>DialogResultが返す値</value>
    ''' <returns>DialogResultが返す値</returns>
    ''' <remarks>
    ''' 初期設定はDialogResult.Cancelが返ります。
    ''' </remarks>
    Public Property ResultButtonCancel() As DialogResult
        Get
            Return mResultCancel
        End Get
        Set(ByVal value As DialogResult)
            mResultCancel = value
        End Set
    End Property
    ''' <summary>
    ''' メッセージダイアログ選択結果(OKボタン時に返る値)
    ''' </summary>
    ''' <value>DialogResultが返す値</value>
    ''' <returns>DialogResultが返す値</returns>
    ''' <remarks>
    ''' 初期設定ではDialogResult.OKが返ります。
    ''' </remarks>
    Public Property ResultButtonOK() As DialogResult
        Get
            Return mResultOK
        End Get
        Set(ByVal value As DialogResult)
            mResultOK = value
        End Set
    End Property
    ''' <summary>
    ''' メッセージダイアログ選択結果
    ''' </summary>
    ''' <value>値の変更は行われません。(読み取り専用)</value>
    ''' <returns>
    ''' 〇ダイアログが表示されている間中:DialogResult.None
    ''' 〇ダイアログを閉じるボタン操作を実施後 => OKボタン、Cancelボタンに設定されている値</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ResultMessage() As DialogResult
        Get
            ' Read this after Show returns; ShowQuestion turns it into its Boolean result.
            Return Me.mResultMessage
        End Get
    End Property
    ''' <summary>
    ''' メッセージダイアログ表示時に鳴らすサウンドの種類を設定します。
    ''' </summary>
    ''' <value>鳴らすサウンドの種類を設定するタイプがセットされます。</value>
    ''' <returns>鳴らすサウンドの種類を設定するタイプが返ります。</returns>
    ''' <remarks></remarks>
    Public Property SoundKind() As SoundKind
        Get
            Return Me.mSoundKind
        End Get
        Set(ByVal value As SoundKind)
            ' Only stored here; OnShown passes it, together with SoundLocation, to
            ' MessageEffector.PlaySound.
            Me.mSoundKind = value
        End Set
    End Property
    Public Property SoundLocation() As String
        Get
            Return Me.mSoundLocation
        End Get
        Set(ByVal value As String)
            ' Passed unchanged alongside SoundKind to MessageEffector.PlaySound in OnShown.
            Me.mSoundLocation = value
        End Set
    End Property

    Public Sub SetButtonDefault()
        Dim bolNoFocus As Boolean = False
        ' Restores the OK/Cancel captions with both buttons focusable.
        SetButtonDefault(bolNoFocus)
    End Sub
    Public Sub SetButtonDefault(ByRef bolNoFocus As Boolean)
        ' With bolNoFocus True the captions become "OK(F1)" and "...(F12)" in the smaller font,
        ' and both buttons drop out of the tab order.
        setButtonObject(Me.ButtonOK, BUTTON_TEXT_OK, BUTTON_KEY_FIX_OK, bolNoFocus)
        setButtonObject(Me.ButtonCancel, BUTTON_TEXT_CANCEL, BUTTON_KEY_FIX_CANCEL, bolNoFocus)
        ' Also restores the Ctrl+O / Ctrl+C letter keys, undoing SetButtonForQuestion.
        Me.mKeyTextButtonOK = BUTTON_KEY_TEXT_OK
        Me.mKeyTextButtonCancel = BUTTON_KEY_TEXT_CANCEL
        Me.mKeyTextButtonNeedControl = True
    End Sub
    Public Sub SetButtonForQuestion()
        Dim bolNoFocus As Boolean = False
        SetButtonForQuestion(bolNoFocus)
    End Sub
    Public Sub SetButtonForQuestion(ByRef bolNoFocus As Boolean)
        ' Yes/No captions keep the F1/F12 function keys; only the captions and letter keys change.
        setButtonObject(Me.ButtonOK, BUTTON_TEXT_YES, BUTTON_KEY_FIX_OK, bolNoFocus)
        setButtonObject(Me.ButtonCancel, BUTTON_TEXT_NO, BUTTON_KEY_FIX_CANCEL, bolNoFocus)
        ' Question mode answers to Ctrl+Y for the OK-side button and Ctrl+N for the Cancel-side
        ' button.
        Me.mKeyTextButtonOK = BUTTON_KEY_TEXT_YES
        Me.mKeyTextButtonCancel = BUTTON_KEY_TEXT_NO
        Me.mKeyTextButtonNeedControl = True

    End Sub
    Public Sub SetFormColor(ByRef frmOwner As Form)

        If frmOwner IsNot Nothing Then
            ' With an owner, the dialog copies the owner's colors; with Nothing, it keeps its
            ' current colors.
            Me.BackColor = frmOwner.BackColor
            Me.ForeColor = frmOwner.ForeColor
        End If
        ' In both cases the buttons are set to match the dialog and lose any background image,
        ' undoing earlier ButtonBackColor/ButtonBackImage settings.
        Me.ButtonBackColor = Me.BackColor
        Me.ButtonForeColor = Me.ForeColor
        Me.ButtonBackImage = Nothing
    End Sub

    ''' <summary>
    ''' メッセージの表示
    ''' </summary>
    ''' <remarks>
    ''' MessageDialogの実体となるForm表示を行います。
    ''' </remarks>
    Public Overloads Sub Show()

        ' Reset before the disposed check, so calling Show on a disposed dialog leaves
        ' ResultMessage at None.
        Me.mResultMessage = DialogResult.None

        If Me.IsDisposed Then Exit Sub

        ' The previous fonts and brush are disposed before being recreated, so repeated Show calls
        ' do not accumulate GDI objects.
        If Me.mFontText IsNot Nothing Then
            Me.mFontText.Dispose()
            Me.mFontText = Nothing
        End If


        If Me.mFontSource IsNot Nothing Then
            Me.mFontSource.Dispose()
            Me.mFontSource = Nothing
        End If

        If Me.mTextBrush IsNot Nothing Then
            Me.mTextBrush.Dispose()
            Me.mTextBrush = Nothing
        End If

        ' A clone, so disposing mFontText on the next Show never disposes the dialog's own Font.
        Me.mFontText = DirectCast(Me.Font.Clone, Font)
        ' The source text and the details box use a font one point smaller than the main text,
        ' e.g. 11 pt when Font is 12 pt.
        Me.mFontSource = New Font(Me.mFontText.FontFamily, Me.mFontText.Size - 1, Me.mFontText.Style, GraphicsUnit.Point, CType(128, Byte))
        Me.mTextBrush = New SolidBrush(Me.ForeColor)

        ' Border and title-bar overhead, measured before resizing, so the client sizes computed
        ' below can be turned into outer form sizes at the end.
        Dim intOverWidth As Integer = Me.Width - Me.ClientRectangle.Width
        Dim intOverHeight As Integer = Me.Height - Me.ClientRectangle.Height

        ' A temporary Graphics used only for MeasureString and disposed once both strings are
        ' measured.
        Dim g As Graphics = Me.CreateGraphics
        Dim rectDetails As Rectangle
        Dim intWidthBtn As Integer, intHeight As Integer, intWidth As Integer
        Dim sizeMsg As SizeF
        Dim sizeSrc As SizeF
        Dim intLimitWidth As Integer
        Dim intOverCenter As Integer
        intLimitWidth = 0
        ' The wrap width leaves room for the icon only when one is set, because the main text is
        ' drawn to the right of the icon.
        If Me.mMessageIcon Is Nothing Then
            'アイコンがない時はタイトルだけでもIconの下で改行がかからないように開けておく
            intLimitWidth = INNER_LIMIT_WIDTH - (INNER_MAGIN * 2)
        Else
            intLimitWidth = INNER_LIMIT_WIDTH - Me.mMessageIcon.Width - (INNER_MAGIN * 3)
        End If

        ' Nothing gives SizeF.Empty, so the later comparisons with Nothing test whether a string
        ' was measured at all; empty strings and hidden source text stay at zero size.
        sizeMsg = Nothing
        If Not String.IsNullOrEmpty(Me.mMessageText) Then
            sizeMsg = g.MeasureString(Me.mMessageText, Me.mFontText, intLimitWidth)
        End If
        sizeSrc = Nothing
        If Not String.IsNullOrEmpty(Me.mMessageSource) AndAlso Me.mMessageSourceVisible Then
            ' When a message is present the source goes below it at X = 8 rather than beside the
            ' icon, so it is measured with the full 584-pixel width instead of the narrower
            ' icon-side width.
            If sizeMsg <> Nothing AndAlso Me.mMessageIcon IsNot Nothing Then
                'メッセージ本文があってアイコンがあるときは、アイコン分最大文字数が小さいので改行調整してやる
                intLimitWidth = INNER_LIMIT_WIDTH - (INNER_MAGIN * 2)
            End If
            sizeSrc = g.MeasureString(Me.mMessageSource, Me.mFontSource, intLimitWidth)
        End If

        g.Dispose()
        g = Nothing

        If sizeMsg = Nothing Then
            sizeMsg = New Size(0, 0)
        End If
        If sizeSrc = Nothing Then
            sizeSrc = New Size(0, 0)
        End If

        Me.mDrawAreaText.Width = sizeMsg.Width
        Me.mDrawAreaText.Height = sizeMsg.Height
        ' Example with a 32x32 icon and a 200x18 message: X becomes 8 + 32 + 8 = 48.
        Me.mDrawAreaText.X = 8
        Me.mDrawAreaText.Y = 8
        If Me.mMessageIcon IsNot Nothing Then
            Me.mDrawAreaText.X += Me.mMessageIcon.Width + 8
            If sizeMsg.Height > 0 AndAlso Me.mMessageIcon.Height > sizeMsg.Height Then
                ' In that example the offset is CInt(14 / 2) = 7, so Y = 15 and Height = 25, and
                ' the text area ends at 40, the bottom of the icon drawn from 8 to 40.
                intOverCenter = CInt((Me.mMessageIcon.Height - Me.mDrawAreaText.Height) / 2)
                Me.mDrawAreaText.Y += intOverCenter
                Me.mDrawAreaText.Height = Me.mMessageIcon.Height - intOverCenter
            End If
        End If

        Me.mDrawAreaSource.Width = sizeSrc.Width
        Me.mDrawAreaSource.Height = sizeSrc.Height
        ' With a main text present, the source always starts at X = 8, 8 pixels below the text
        ' area; with no main text it takes the text's place, beside the icon when there is one.
        If sizeMsg.Height > 0 Then
            Me.mDrawAreaSource.X = 8
            Me.mDrawAreaSource.Y = Me.mDrawAreaText.Y + Me.mDrawAreaText.Height + 8
        Else
            If Me.mMessageIcon Is Nothing Then
                Me.mDrawAreaSource.X = 8
                Me.mDrawAreaSource.Y = 8
            Else
                Me.mDrawAreaSource.X = 8 + Me.mMessageIcon.Width + 8
                Me.mDrawAreaSource.Y = 8
                ' Same vertical centering against the icon as the main text uses when the source
                ' stands alone next to the icon.
                If sizeSrc.Height > 0 AndAlso Me.mMessageIcon.Height > sizeSrc.Height Then
                    intOverCenter = CInt((Me.mMessageIcon.Height - Me.mDrawAreaSource.Height) / 2)
                    Me.mDrawAreaSource.Y += intOverCenter
                    Me.mDrawAreaSource.Height = Me.mMessageIcon.Height - intOverCenter
                End If
            End If
        End If

        ' The details box starts 8 pixels below the source area; with no source that area has zero
        ' height, so this is 8 below the source area's Y.
        rectDetails = Nothing
        rectDetails.X = 8
        rectDetails.Y = CInt(Me.mDrawAreaSource.Y + Me.mDrawAreaSource.Height) + 8
        ' When no details are given, rectDetails keeps zero width and height, and only its Y feeds
        ' the height calculation below.
        If Me.createTextDetails(Me.mMessageDetails, rectDetails) Then
            rectDetails = Me.TextDetails.Bounds
        End If
        intWidthBtn = Me.ButtonOK.Width
        If Me.mCancelVisible Then
            intWidthBtn += BUTTON_MAGIN + Me.ButtonCancel.Width
        End If

        ' The client width is the widest of the button row, the text area, the source area and the
        ' details box, plus an 8-pixel margin on each side.
        intWidth = 8 + intWidthBtn
        intWidth = Math.Max(intWidth, CInt(Me.mDrawAreaText.X + Me.mDrawAreaText.Width))
        intWidth = Math.Max(intWidth, CInt(Me.mDrawAreaSource.X + Me.mDrawAreaSource.Width))
        intWidth = Math.Max(intWidth, rectDetails.X + rectDetails.Width)
        intWidth += 8

        ' Example with no icon, a 200x20 message, no source, no details and Cancel hidden: the
        ' source area sits at Y = 36 with zero height, details at Y = 44, so intHeight = 44 + 0 +
        ' 8 = 52 before the buttons.
        intHeight = rectDetails.Top + rectDetails.Height + 8

        ' Continuing the example: 52 + 28 + 32 = 112, and the width is max(108, 208) + 8 = 216.
        intHeight += Me.ButtonOK.Height + BUTTON_MAGIN

        ' The outer form size is the client size plus the overhead measured at the start.
        Me.Width = intWidth + intOverWidth
        Me.Height = intHeight + intOverHeight

        ' Only when a details box was placed; it is widened to fill the client width between the
        ' 8-pixel margins.
        If rectDetails.Width > 0 And rectDetails.Height > 0 Then
            Me.TextDetails.Width = Me.Width - intOverWidth - (rectDetails.X * 2)
        End If


        'ボタン横幅の計算
        If intWidthBtn < intWidth AndAlso Me.mCancelVisible Then
            ' Because intWidth is always at least the button row plus 16, this branch runs
            ' whenever Cancel is shown: the span becomes intWidth - 16, capped at 300 with default
            ' sizes; e.g. intWidth 400 gives a span of 300, OK at 50 and Cancel at 250.
            intWidthBtn = intWidth - 16
            If intWidthBtn > Me.ButtonOK.Width + BUTTON_WIDTH + Me.ButtonCancel.Width Then
                intWidthBtn = Me.ButtonOK.Width + BUTTON_WIDTH + Me.ButtonCancel.Width
            End If
        End If

        ' OK is centered within the span and Cancel is right-aligned in it; the example above puts
        ' OK at left 58 and top 112 - 8 - 28 = 76.
        Me.ButtonOK.Left = (intWidth - intWidthBtn) \ 2
        Me.ButtonOK.Top = intHeight - 8 - Me.ButtonOK.Height
        Me.ButtonCancel.Left = Me.ButtonOK.Left + intWidthBtn - Me.ButtonCancel.Width
        Me.ButtonCancel.Top = Me.ButtonOK.Top

        Me.ButtonOK.Visible = True
        Me.ButtonCancel.Visible = Me.mCancelVisible
        ' The button meant to receive focus gets TabIndex 0, which OnShown reads.
        If Me.mFocusSetOk Then
            Me.ButtonOK.TabIndex = 0
            Me.ButtonCancel.TabIndex = 1
        Else
            Me.ButtonCancel.TabIndex = 0
            Me.ButtonOK.TabIndex = 1
        End If

        ' Centers on the owner when one is set, otherwise on the screen.
        If Me.Owner Is Nothing Then CenterToScreen() Else CenterToParent()
        ' Blocks until actionButtonClick closes the form; everything after this runs once the user
        ' has answered.
        MyBase.ShowDialog(Me.Owner)
        ' Clearing here means the next Show starts with no icon, text, source or details unless
        ' the caller sets them again.
        If Me.mMessageClear Then
            Me.mMessageIcon = Nothing
            Me.mMessageText = Nothing
            Me.mMessageSource = Nothing
            Me.mMessageDetails = Nothing
        End If
    End Sub

    Public Overloads Sub Show(ByVal frmOwner As Form)
        ' Uses the current property values and only replaces the owner.
        Me.Owner = frmOwner
        Me.Show()
    End Sub

    Public Overloads Sub Show(ByVal frmOwner As Form, ByRef strMsgText As String)
        Me.Owner = frmOwner
        ' These overloads replace text, source and icon together, so anything set earlier through
        ' the properties is overwritten.
        Me.MessageText = strMsgText
        Me.MessageSource = Nothing
        ' Overloads without a source hide it; those taking a source turn MessageSourceVisible back
        ' on.
        Me.MessageSourceVisible = False
        Me.MessageIcon = Nothing
        Me.Show()
    End Sub

    Public Overloads Sub Show(ByVal frmOwner As Form, ByRef strMsgText As String, ByRef icoIcon As Icon)
        Me.Owner = frmOwner
        Me.MessageText = strMsgText
        Me.MessageSource = Nothing
        Me.MessageSourceVisible = False
        Me.MessageIcon = icoIcon
        Me.Show()
    End Sub

    Public Overloads Sub Show(ByVal frmOwner As Form, ByRef strMsgText As String, ByRef strMsgSource As String)
        Me.Owner = frmOwner
        Me.MessageText = strMsgText
        Me.MessageSource = strMsgSource
        Me.MessageSourceVisible = True
        Me.MessageIcon = Nothing
        Me.Show()
    End Sub


    Public Overloads Sub Show(ByVal frmOwner As Form, ByRef strMsgText As String, ByRef strMsgSource As String, ByRef icoIcon As Icon)
        Me.Owner = frmOwner
        Me.MessageText = strMsgText
        Me.MessageSource = strMsgSource
        Me.MessageSourceVisible = True
        Me.MessageIcon = icoIcon
        Me.Show()
    End Sub

    Public Overloads Sub Show(ByVal frmOwner As Form, ByRef strMsgText As String, ByRef strMsgSource As String, ByRef bolCancelShow As Boolean, ByRef bolFocusCancel As Boolean, ByRef icoIcon As Icon)
        Me.Owner = frmOwner
        Me.MessageText = strMsgText
        Me.MessageSource = strMsgSource
        Me.MessageSourceVisible = True
        Me.MessageIcon = icoIcon
        ' CancelVisible is set before FocusSetOk so that the requested focus is the value kept.
        Me.CancelVisible = bolCancelShow
        Me.FocusSetOk = Not bolFocusCancel
        Me.Show()
    End Sub

    Public Overloads Sub Show(ByVal frmOwner As Form, ByRef strMsgText As String, ByRef strMsgSource As String, ByRef strTitle As String, ByRef bolCancelShow As Boolean, ByRef bolFocusCancel As Boolean, ByRef icoIcon As Icon)

        Me.Owner = frmOwner
        ' This overload sets the title exactly as given, without the fallbacks of GetTiteText.
        Me.Text = strTitle
        Me.MessageText = strMsgText
        Me.MessageSource = strMsgSource
        Me.MessageSourceVisible = True
        Me.MessageIcon = icoIcon
        Me.CancelVisible = bolCancelShow
        Me.FocusSetOk = Not bolFocusCancel
        Me.Show()
    End Sub
    ''' <summary>
    ''' MessageDialogは子を出すことが出来ないため、NonDispose
    ''' MessageDialogは、無名扱いView
    ''' なお、オーナーが指定されていないShowDialogは全てNG
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Sub ShowDialog()
        ' These declarations hide Form.ShowDialog, so calls made on this type run the custom
        ' layout in Show; calls through a variable typed as Form still reach the base Form
        ' methods.
        Show()
    End Sub
    Public Overloads Sub ShowDialog(ByVal frmOwner As Form)
        Me.Owner = frmOwner
        Me.Show()
    End Sub
    ''' <summary>
    ''' 情報メッセージ
    ''' </summary>
    ''' <param name="frmOwner">メッセージ表示オーナーとなるForm</param>
    ''' <param name="strMsgText">表示メッセージ本体</param>
    ''' <remarks>
    ''' 情報メッセージは、利用者が自分であらかじめ設定したデフォルト設定が有効になります。<br/>
    ''' 表示アイコンは一番ベーシックなSystemInformation、メッセージ中に追加コメントは表示されません。<br/>
    ''' </remarks>
    Public Overloads Sub ShowInformation(ByVal frmOwner As Form, ByRef strMsgText As String)
        ' Passing String.Empty selects the title overload below, which supplies the Asterisk
        ' system icon and lets GetTiteText fall back to the owner or assembly title.
        ShowInformation(frmOwner, strMsgText, String.Empty)
    End Sub
    ''' <summary>
    ''' 情報メッセージ
    ''' </summary>
    ''' <param name="frmOwner">メッセージ表示オーナーとなるForm</param>
    ''' <param name="strMsgText">表示メッセージ本体</param>
    ''' <param name="icoMsgIcon">埋め込みアイコンを指定する場合利用</param>
    ''' <remarks>
    ''' 情報メッセージは、利用者が自分であらかじめ設定したデフォルト設定が有効になります。<br/>
    ''' 表示アイコンは一番ベーシックなSystemInformation、メッセージ中に追加コメントは表示されません。<br/>
    ''' </remarks>
    Public Overloads Sub ShowInformation(ByVal frmOwner As Form, ByRef strMsgText As String, ByRef icoMsgIcon As Icon)
        ' Nothing as the title makes GetTiteText fall back to the owner caption or the assembly
        ' title.
        ShowInformation(frmOwner, strMsgText, Nothing, icoMsgIcon)
    End Sub
    ''' <summary>
    ''' 情報メッセージ
    ''' </summary>
    ''' <param name="frmOwner">メッセージ表示オーナーとなるForm</param>
    ''' <param name="strMsgText">表示メッセージ本体</param>
    ''' <param name="strTitle">表示タイトル</param>
    ''' <remarks>
    ''' 情報メッセージは、利用者が自分であらかじめ設定したデフォルト設定が有効になります。<br/>
    ''' 表示アイコンは一番ベーシックなSystemInformation、メッセージ中に追加コメントは表示されません。<br/>
    ''' </remarks>
    Public Overloads Sub ShowInformation(ByVal frmOwner As Form, ByRef strMsgText As String, ByRef strTitle As String)
        ' Uses SystemIcons.Asterisk as the default icon for information messages.
        ShowInformation(frmOwner, strMsgText, strTitle, SystemIcons.Asterisk)
    End Sub
    ''' <summary>
    ''' 情報メッセージ
    ''' </summary>
    ''' <param name="frmOwner">メッセージ表示オーナーとなるForm</param>
    ''' <param name="strMsgText">表示メッセージ本体</param>
    ''' <param name="strTitle">表示タイトル</param>
    ''' <param name="icoMsgIcon">埋め込みアイコンを指定する場合利用</param>
    ''' <remarks>
    ''' 情報メッセージは、利用者が自分であらかじめ設定したデフォルト設定が有効になります。<br/>
    ''' 表示アイコンは一番ベーシックなSystemInformation、メッセージ中に追加コメントは表示されません。<br/>
    ''' </remarks>
    Public Overloads Sub ShowInformation(ByVal frmOwner As Form, ByRef strMsgText As String, ByRef strTitle As String, ByRef icoMsgIcon As Icon)
        ' The information style resets the button colors, forces clearing and hides Cancel, which
        ' also forces focus onto OK.
        Me.SetFormColor(Nothing)
        Me.MessageClear = True
        Me.CancelVisible = False
        ' An empty or Nothing title falls back to the owner's caption, then to the assembly title.
        Me.Text = GetTiteText(frmOwner, strTitle)
        Me.MessageText = strMsgText
        Me.MessageSourceVisible = False
        Me.MessageIcon = icoMsgIcon
        ' MessageSource is left unchanged but hidden, and MessageDetails is not touched, so any
        ' details still set from an earlier call are shown.
        Me.SoundKind = SoundKind.SYSTEM_ASTERISK
        Me.Owner = frmOwner
        Me.Show()
    End Sub
    ''' <summary>
    ''' 質問メッセージ
    ''' </summary>
    ''' <param name="frmOwner">メッセージ表示オーナーとなるForm</param>
    ''' <param name="strMsgText">表示メッセージ本体</param>
    ''' <param name="bolFocusOK">Wait中フォーカスがOK側にあたっている時Trueを指す</param>
    ''' <param name="strDetails">明細情報がある場合入力される</param>
    ''' <returns>True:選択で「OK」が選ばれた場合</returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowQuestion(ByVal frmOwner As Form, ByRef strMsgText As String, ByRef bolFocusOK As Boolean, ByRef strDetails As String) As Boolean
        ' Uses no explicit title, the question icon and focusable buttons.
        Return ShowQuestion(frmOwner, strMsgText, Nothing, bolFocusOK, MessageIconKind.SYS_QUESTION, False, strDetails)
    End Function
    ''' <summary>
    ''' 質問メッセージ
    ''' </summary>
    ''' <param name="frmOwner">メッセージ表示オーナーとなるForm</param>
    ''' <param name="strMsgText">表示メッセージ本体</param>
    ''' <returns>True:選択で「OK」が選ばれた場合</returns>
    ''' <remarks>フォーカスは OK ボタンに当てます。</remarks>
    Public Overloads Function ShowQuestion(ByVal frmOwner As Form, ByRef strMsgText As String) As Boolean
        ' Each shorter overload fills in defaults and forwards, so all of them end in the
        ' seven-argument ShowQuestion.
        Return ShowQuestion(frmOwner, strMsgText, True)
    End Function
    ''' <summary>
    ''' 質問メッセージ
    ''' </summary>
    ''' <param name="frmOwner">メッセージ表示オーナーとなるForm</param>
    ''' <param name="strMsgText">表示メッセージ本体</param>
    ''' <param name="bolFocusOK">Wait中フォーカスがOK側にあたっている時Trueを指す</param>
    ''' <returns>True:選択で「OK」が選ばれた場合</returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowQuestion(ByVal frmOwner As Form, ByRef strMsgText As String, ByRef bolFocusOK As Boolean) As Boolean
        Return ShowQuestion(frmOwner, strMsgText, bolFocusOK, MessageIconKind.SYS_QUESTION)
    End Function
    ''' <summary>
    ''' 質問メッセージ
    ''' </summary>
    ''' <param name="frmOwner">メッセージ表示オーナーとなるForm</param>
    ''' <param name="strMsgText">表示メッセージ本体</param>
    ''' <param name="bolFocusOK">Wait中フォーカスがOK側にあたっている時Trueを指す</param>
    ''' <param name="icoKind">アイコン</param>
    ''' <returns>True:選択で「OK」が選ばれた場合</returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowQuestion(ByVal frmOwner As Form, ByRef strMsgText As String, ByRef bolFocusOK As Boolean, ByVal icoKind As MessageIconKind) As Boolean
        ' This call binds to the overload taking icon kind and no-focus flag, which then adds a
        ' Nothing title.
        Return ShowQuestion(frmOwner, strMsgText, bolFocusOK, icoKind, False)
    End Function
    ''' <summary>
    ''' 質問メッセージ
    ''' </summary>
    ''' <param name="frmOwner">メッセージ表示オーナーとなるForm</param>
    ''' <param name="strMsgText">表示メッセージ本体</param>
    ''' <param name="bolFocusOK">Wait中フォーカスがOK側にあたっている時Trueを指す</param>
    ''' <param name="bolNonFocus">フォーカス割り当てがされている場合、無しに設定するか否か</param>
    ''' <returns>True:選択で「OK」が選ばれた場合</returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowQuestion(ByVal frmOwner As Form, ByRef strMsgText As String, ByRef bolFocusOK As Boolean, ByVal bolNonFocus As Boolean) As Boolean
        ' Supplies the question icon and no title.
        Return ShowQuestion(frmOwner, strMsgText, Nothing, bolFocusOK, MessageIconKind.SYS_QUESTION, bolNonFocus)
    End Function
    ''' <summary>
    ''' 質問メッセージ
    ''' </summary>
    ''' <param name="frmOwner">メッセージ表示オーナーとなるForm</param>
    ''' <param name="strMsgText">表示メッセージ本体</param>
    ''' <param name="bolFocusOK">Wait中フォーカスがOK側にあたっている時Trueを指す</param>
    ''' <param name="icoKind">アイコン</param>
    ''' <param name="bolNonFocus">フォーカス割り当てがされている場合、無しに設定するか否か</param>
    ''' <returns>True:選択で「OK」が選ばれた場合</returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowQuestion(ByVal frmOwner As Form, ByRef strMsgText As String, ByRef bolFocusOK As Boolean, ByRef icoKind As MessageIconKind, ByRef bolNonFocus As Boolean) As Boolean
        Return ShowQuestion(frmOwner, strMsgText, Nothing, bolFocusOK, icoKind, bolNonFocus)
    End Function
    ''' <summary>
    ''' 質問メッセージ
    ''' </summary>
    ''' <param name="frmOwner">メッセージ表示オーナーとなるForm</param>
    ''' <param name="strMsgText">表示メッセージ本体</param>
    ''' <param name="strTitle">表示タイトル</param>
    ''' <param name="bolFocusOK">Wait中フォーカスがOK側にあたっている時Trueを指す</param>
    ''' <param name="icoKind">アイコン</param>
    ''' <param name="bolNonFocus">フォーカス割り当てがされている場合、無しに設定するか否か</param>
    ''' <returns>True:選択で「OK」が選ばれた場合</returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowQuestion(ByVal frmOwner As Form, ByRef strMsgText As String, ByRef strTitle As String, ByRef bolFocusOK As Boolean, ByRef icoKind As MessageIconKind, ByRef bolNonFocus As Boolean) As Boolean
        Return ShowQuestion(frmOwner, strMsgText, strTitle, bolFocusOK, icoKind, bolNonFocus, Nothing)
    End Function
    ''' <summary>
    ''' 質問メッセージ
    ''' </summary>
    ''' <param name="frmOwner">メッセージ表示オーナーとなるForm</param>
    ''' <param name="strMsgText">表示メッセージ本体</param>
    ''' <param name="strTitle">表示タイトル</param>
    ''' <param name="bolFocusOK">Wait中フォーカスがOK側にあたっている時Trueを指す</param>
    ''' <param name="icoKind">アイコン</param>
    ''' <param name="bolNonFocus">フォーカス割り当てがされている場合、無しに設定するか否か</param>
    ''' <param name="strDetails">明細情報がある場合入力される</param>
    ''' <returns>True:選択で「OK」が選ばれた場合</returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowQuestion(ByVal frmOwner As Form, ByRef strMsgText As String, ByRef strTitle As String, ByRef bolFocusOK As Boolean, ByRef icoKind As MessageIconKind, ByRef bolNonFocus As Boolean, ByRef strDetails As String) As Boolean
        ' Every question resets the colors, clearing, Cancel visibility, focus and result values,
        ' so earlier property changes cannot alter how the answer is reported.
        Me.SetFormColor(Nothing)
        Me.MessageClear = True
        Me.CancelVisible = True
        Me.FocusSetOk = bolFocusOK
        ' Reset because the True result below depends on the OK-side button yielding
        ' DialogResult.OK.
        Me.ResultButtonOK = DialogResult.OK
        Me.ResultButtonCancel = DialogResult.Cancel
        Me.Text = GetTiteText(frmOwner, strTitle)
        Me.MessageText = strMsgText
        Me.MessageSourceVisible = False
        Me.MessageDetails = strDetails
        ' NONE shows no icon; SYS_QUESTION and any value not listed here fall into Case Else and
        ' show the question icon.
        Select Case icoKind
            Case MessageIconKind.NONE
                Me.MessageIcon = Nothing
            Case MessageIconKind.SYS_INFORMATION
                Me.MessageIcon = SystemIcons.Information
            Case MessageIconKind.SYS_WARNING
                Me.MessageIcon = SystemIcons.Warning
            Case MessageIconKind.SYS_ERROR
                Me.MessageIcon = SystemIcons.Error
            Case Else
                Me.MessageIcon = SystemIcons.Question
        End Select
        Me.SoundKind = SoundKind.SYSTEM_QUESTION
        ' Switches to Yes/No captions and Ctrl+Y/Ctrl+N for the duration of this Show only.
        Me.SetButtonForQuestion(bolNonFocus)
        Me.Owner = frmOwner
        Me.Show()
        ' Restores OK/Cancel captions, focusable buttons and Ctrl+O/Ctrl+C, so a later
        ' non-question Show does not inherit the question setup.
        Me.SetButtonDefault()
        ' True only for the OK-side (Yes) button; Cancel, or the form closing with ResultMessage
        ' still None, returns False.
        Return Me.ResultMessage = DialogResult.OK
    End Function

    'イベント
    Private Sub onButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Acts only in Enter mode; in mouse mode the MouseClick handler below handles presses
        ' instead.
        If Not Me.mEnterClick Then Exit Sub
        actionButtonClick(sender)
    End Sub
    Private Sub onButtonMouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Acts only in mouse mode, so keyboard activation of a focused button is ignored there.
        If Me.mEnterClick Then Exit Sub
        actionButtonClick(sender)
    End Sub
    Private Sub actionButtonClick(ByRef sender As Object)
        ' Identity is checked by Equals against the two button fields; any other sender records
        ' None, and the dialog still closes.
        If sender.Equals(Me.ButtonOK) Then
            Me.mResultMessage = Me.mResultOK
        ElseIf sender.Equals(Me.ButtonCancel) Then
            Me.mResultMessage = Me.mResultCancel
        Else
            Me.mResultMessage = DialogResult.None
        End If
        ' For a form shown with ShowDialog, Close hides it without disposing, so the same instance
        ' can be shown again.
        Me.Close()

    End Sub
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' KeyPreview lets the form see keys before the focused button does; the base call runs
        ' first so KeyDown subscribers still get the event.
        MyBase.OnKeyDown(e)
        Select Case e.KeyCode
            ' CanSelect is False for a hidden button, so F12 does nothing while Cancel is not
            ' shown.
            Case BUTTON_KEY_FIX_OK
                If Me.ButtonOK.CanSelect Then
                    Me.actionButtonClick(ButtonOK)
                End If
            Case BUTTON_KEY_FIX_CANCEL
                If Me.ButtonCancel.CanSelect Then
                    Me.actionButtonClick(ButtonCancel)
                End If
            Case Else
                ' With NeedControl, Ctrl+O presses OK, while a plain O or Ctrl+Shift+O is ignored;
                ' without it, O acts whatever modifiers are held.
                If Me.mKeyTextButtonNeedControl AndAlso (e.Control = False OrElse e.Shift OrElse e.Alt) Then Exit Sub
                Select Case e.KeyCode
                    ' If both letter keys are set to the same key, this first case wins and OK is
                    ' pressed.
                    Case Me.mKeyTextButtonOK
                        If Me.ButtonOK.CanSelect Then
                            Me.actionButtonClick(ButtonOK)
                        End If
                    Case Me.mKeyTextButtonCancel
                        If Me.ButtonCancel.CanSelect Then
                            Me.actionButtonClick(ButtonCancel)
                        End If
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Paints the icon at the margin and the two strings inside the rectangles Show computed, so it
    ''' depends on Show having created the fonts and brush first.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim gTarget As Graphics = e.Graphics
        If Me.mMessageIcon IsNot Nothing Then
            gTarget.DrawIcon(mMessageIcon, INNER_MAGIN, INNER_MAGIN)
        End If

        ' A zero-sized area marks an empty or hidden string, so nothing is drawn for it.
        If Me.mDrawAreaText.Width > 0 And Me.mDrawAreaText.Height > 0 Then
            gTarget.DrawString(Me.mMessageText, Me.mFontText, Me.mTextBrush, Me.mDrawAreaText)
        End If

        If Me.mDrawAreaSource.Width > 0 And Me.mDrawAreaSource.Height > 0 Then
            gTarget.DrawString(Me.mMessageSource, Me.mFontSource, Me.mTextBrush, Me.mDrawAreaSource)
        End If
        gTarget = Nothing
    End Sub

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        ' Runs when the dialog first appears, so the sound plays as the dialog is displayed rather
        ' than when it is built.
        MessageEffector.PlaySound(Me.mSoundKind, Me.mSoundLocation)
        ' A button is focused explicitly only when both are tab stops; in no-focus mode neither is
        ' focused here, and answers come from F1/F12 or the letter keys.
        If Me.ButtonOK.TabStop And Me.ButtonCancel.TabStop Then
            If Me.ButtonCancel.TabIndex = 0 Then
                Me.ButtonCancel.Focus()
            Else
                Me.ButtonOK.Focus()
            End If
        End If

    End Sub

    Protected Overrides Function IsInputKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' When either button is out of the tab order, the form treats every key as an input key,
        ' so keys such as Tab and the arrows reach OnKeyDown instead of being used for navigation.
        If (Me.ButtonOK.TabStop And Me.ButtonCancel.TabStop) = False Then Return True
        Return MyBase.IsInputKey(keyData)
    End Function

    ''' <summary>
    ''' Shows the details box at the given position and returns True, or hides it and returns False
    ''' when there is no text.
    ''' </summary>
    Private Function createTextDetails(ByRef strDetails As String, ByRef rectArea As Rectangle) As Boolean

        ' Empty or Nothing details hide the box, clear its text and take it off the form while
        ' keeping the instance for later.
        If String.IsNullOrEmpty(strDetails) Then
            If Me.TextDetails IsNot Nothing Then
                Me.TextDetails.Visible = False
                Me.TextDetails.Text = String.Empty
                Me.Controls.Remove(TextDetails)
            End If
            Return False
        End If
        ' First-time setup: read-only, vertically scrollable and outside the tab order, so it
        ' never takes focus from the buttons.
        If Me.TextDetails Is Nothing Then
            Me.TextDetails = New TextBox
            Me.TextDetails.Name = "TextDetails"
            Me.TextDetails.Font = Me.mFontSource
            Me.TextDetails.Multiline = True
            Me.TextDetails.ReadOnly = True
            Me.TextDetails.ScrollBars = ScrollBars.Vertical
            Me.TextDetails.BorderStyle = BorderStyle.FixedSingle
            Me.TextDetails.TabIndex = 2
            Me.TextDetails.TabStop = False
        End If
        ' Reassigned on every call because Show disposes and recreates mFontSource before calling
        ' here.
        Me.TextDetails.Font = Me.mFontSource
        Me.TextDetails.Left = rectArea.X
        Me.TextDetails.Top = rectArea.Y
        Me.TextDetails.Width = DETAILS_WIDTH
        Me.TextDetails.Height = DETAILS_HEIGHT
        Me.TextDetails.Visible = True
        ' Added on each call since an earlier call without details removed it; its colors copy the
        ' dialog's current colors at the time of the call.
        Me.Controls.Add(Me.TextDetails)
        Me.TextDetails.BackColor = Me.BackColor
        Me.TextDetails.ForeColor = Me.ForeColor
        Me.TextDetails.Text = strDetails
        Return True
    End Function

    ''' <summary>
    ''' Applies one button's caption, font and tab-stop state for normal or no-focus mode.
    ''' </summary>
    Private Sub setButtonObject(ByRef btnTarget As Button, ByRef strText As String, ByRef keyFix As Keys, ByRef bolNoFocus As Boolean)
        If bolNoFocus Then
            btnTarget.Font = Me.mFontButtonKey
            ' In no-focus mode the caption shows the function key name from Keys.ToString, e.g.
            ' "OK(F1)", since keys are the way to answer.
            btnTarget.Text = strText + "(" + keyFix.ToString + ")"
        Else
            btnTarget.Font = Me.mFontButton
            btnTarget.Text = strText
        End If
        ' Taking the buttons out of the tab order is what OnShown and IsInputKey check to detect
        ' no-focus mode.
        btnTarget.TabStop = Not bolNoFocus

    End Sub

End Class
