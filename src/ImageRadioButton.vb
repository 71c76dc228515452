''' <summary>
''' 選択時に別の画像を表示できるラジオボタン
''' </summary>
''' <remarks></remarks>
Public Class ImageRadioButton
    Inherits System.Windows.Forms.RadioButton

    ''' <summary>
    ''' 選択時に表示する背景画像
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CheckedBackgroundImage As Image
        Get
            Return mCheckedBackgroundImage
        End Get
        Set(ByVal value As Image)
            ' Compared by reference, so assigning the same image again does nothing; a repaint is
            ' needed only while checked, because only then is the image drawn.
            If CheckedBackgroundImage IsNot value Then
                mCheckedBackgroundImage = value
                If Me.Checked Then
                    Me.Refresh()
                End If
            End If
        End Set
    End Property

    Private mCheckedBackgroundImage As Image = Nothing

    ''' <summary>
    ''' 選択時に表示する前景色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CheckedForeColor As Color
        Get
            Return mCheckedForeColor
        End Get
        Set(ByVal value As Color)
            ' Color.Empty means no checked color, and OnPaint then keeps the normal text color.
            If mCheckedForeColor <> value Then
                mCheckedForeColor = value
                If Me.Checked Then
                    Me.Refresh()
                End If
            End If
        End Set
    End Property

    Private mCheckedForeColor As Color = Color.Empty

    Protected Overrides Sub OnPaint(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pevent)
        If Me.Checked Then
            If mCheckedBackgroundImage IsNot Nothing Then
                ' The image covers the whole client area, including the text the base control has
                ' just painted.
                pevent.Graphics.DrawImage(mCheckedBackgroundImage, Me.ClientRectangle)
            End If
            ' The checked color wins when set; otherwise the text is redrawn in ForeColor only if
            ' an image has covered it, and with neither set the base painting stays as is.
            If Not mCheckedForeColor.IsEmpty Then
                TextRenderer.DrawText(pevent.Graphics, Text, Me.Font, Me.ClientRectangle, mCheckedForeColor)
            ElseIf mCheckedBackgroundImage IsNot Nothing Then
                TextRenderer.DrawText(pevent.Graphics, Text, Me.Font, Me.ClientRectangle, Me.ForeColor)
            End If
        End If
    End Sub

    Public Sub New()
        MyBase.New()
        ' Button appearance draws the radio button as a toggle button.
        Appearance = Windows.Forms.Appearance.Button
    End Sub

End Class
