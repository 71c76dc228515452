''' <summary>
''' A button with a fixed white popup look that switches its background image and layout between two
''' stored pairs according to Enabled. Each setter stores its value and applies it at once only when
''' it belongs to the current Enabled state. OnEnabledChanged then copies the matching pair into
''' BackgroundImage and BackgroundImageLayout, so a BackgroundImage set directly lasts only until
''' the next change of Enabled.
''' </summary>
Public Class ButtonMainMenu
    Inherits Button

    Public Sub New()
        MyBase.BackColor = Color.White
        MyBase.Cursor = Cursors.Hand
        MyBase.FlatStyle = FlatStyle.Popup
        MyBase.Font = New Font("ＭＳ Ｐゴシック", 14.25!, FontStyle.Bold)
        MyBase.ForeColor = Color.FromArgb(51, 51, 51)
        MyBase.UseVisualStyleBackColor = False
    End Sub

    Private mBackDisabledImage As Image = Nothing
    Public Property BackDisabledImage As Image
        Get
            Return mBackDisabledImage
        End Get
        Set(ByVal value As Image)
            mBackDisabledImage = value
            ' While the button is enabled, the disabled image is only stored and first shows after
            ' Enabled turns False.
            If Me.Enabled = False Then
                BackgroundImage = value
            End If
        End Set
    End Property

    Private mBackDisabledImageLayout As ImageLayout = ImageLayout.Stretch
    Public Property BackDisabledImageLayout As ImageLayout
        Get
            Return mBackDisabledImageLayout
        End Get
        Set(ByVal value As ImageLayout)
            mBackDisabledImageLayout = value
            If Me.Enabled = False Then
                BackgroundImageLayout = value
            End If
        End Set
    End Property

    Private mBackEnabledImage As Image = Nothing
    Public Property BackEnabledImage As Image
        Get
            Return mBackEnabledImage
        End Get
        Set(ByVal value As Image)
            mBackEnabledImage = value
            If Me.Enabled = True Then
                BackgroundImage = value
            End If
        End Set
    End Property

    Private mBackEnabledImageLayout As ImageLayout = ImageLayout.Stretch
    Public Property BackEnabledImageLayout As ImageLayout
        Get
            Return mBackEnabledImageLayout
        End Get
        Set(ByVal value As ImageLayout)
            mBackEnabledImageLayout = value
            If Me.Enabled = True Then
                BackgroundImageLayout = value
            End If
        End Set
    End Property

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        ' The base call raises EnabledChanged before the swap below, so handlers still see the
        ' previous image and layout.
        MyBase.OnEnabledChanged(e)
        If Enabled Then
            BackgroundImage = mBackEnabledImage
            BackgroundImageLayout = mBackEnabledImageLayout
        Else
            BackgroundImage = mBackDisabledImage
            BackgroundImageLayout = mBackDisabledImageLayout
        End If
    End Sub

End Class
