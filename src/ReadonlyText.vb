''' <summary>
''' A painted, transparent text display that the user can focus by clicking and copy with Ctrl+C or
''' Ctrl+X, but cannot edit. Enabled is shadowed: the stored flag is combined with the text, so the
''' base control is enabled only when the text is not empty and the flag is True. This is recomputed
''' in the constructor, the Enabled setter and OnTextChanged. Focus changes repaint the control, and
''' OnPaint shows the text highlighted while focused.
''' </summary>
Public Class ReadonlyText
    Inherits System.Windows.Forms.Control

    Private Const BORDER_WIDTH As Integer = 1
    Public Sub New()
        ' UserPaint with AllPaintingInWmPaint and DoubleBuffer sends all drawing through OnPaint
        ' in one buffered pass.
        MyBase.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        MyBase.SetStyle(ControlStyles.UserPaint, True)
        MyBase.SetStyle(ControlStyles.ResizeRedraw, True)
        MyBase.SetStyle(ControlStyles.DoubleBuffer, True)
        MyBase.SetStyle(ControlStyles.AllPaintingInWmPaint, True)

        ' Allowed only because SupportsTransparentBackColor was set above; without it WinForms
        ' rejects a transparent back color.
        MyBase.BackColor = Color.Transparent

        MyBase.SetStyle(ControlStyles.Selectable, True)
        MyBase.SetStyle(ControlStyles.UserMouse, True)

        ' Together with the TabStop property below, whose setter ignores the value, this keeps the
        ' control out of the tab order.
        MyBase.TabStop = False
        ' The text is still empty here, so the base control starts disabled until text is set.
        MyBase.Enabled = (Not String.IsNullOrEmpty(MyBase.Text) AndAlso mEnabled)
    End Sub

    Private mBorderStyle As BorderStyle = BorderStyle.None
    Public Property BorderStyle As BorderStyle
        Get
            Return mBorderStyle
        End Get
        Set(ByVal value As BorderStyle)
            ' No Invalidate, so a new border appears at the next repaint; the TextAlign setter
            ' behaves the same way.
            mBorderStyle = value
        End Set
    End Property

    Private mEnabled As Boolean = True
    Public Shadows Property Enabled As Boolean
        Get
            Return mEnabled
        End Get
        Set(ByVal value As Boolean)
            mEnabled = value
            MyBase.Enabled = (Not String.IsNullOrEmpty(MyBase.Text) AndAlso mEnabled)
        End Set
    End Property

    Public Shadows Property TabStop As Boolean
        Get
            Return MyBase.TabStop
        End Get
        Set(value As Boolean)

        End Set
    End Property

    Private mTextAlign As System.Drawing.ContentAlignment = Drawing.ContentAlignment.MiddleLeft
    Public Shadows Property TextAlign As System.Drawing.ContentAlignment
        Get
            Return mTextAlign
        End Get
        Set(ByVal value As System.Drawing.ContentAlignment)
            mTextAlign = value
        End Set
    End Property

    Public Sub [Copy]()
        Try
            ' Cleared first, so empty text leaves the clipboard empty; any clipboard exception is
            ' caught and ignored.
            Windows.Forms.Clipboard.Clear()
            If Not String.IsNullOrEmpty(Text) Then
                Windows.Forms.Clipboard.SetText(Text, TextDataFormat.UnicodeText)
            End If
        Catch ex As Exception
            'ログがあれば出力する
        End Try
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        Refresh()
    End Sub

    Protected Overrides Sub OnPreviewKeyDown(ByVal e As PreviewKeyDownEventArgs)
        MyBase.OnPreviewKeyDown(e)
        If e.Control Then
            Select Case e.KeyCode
                ' Ctrl+X copies like Ctrl+C and leaves the text in place.
                Case Windows.Forms.Keys.C, Windows.Forms.Keys.X
                    [Copy]()
            End Select
        End If
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
        Refresh()
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' A disabled base control gets no mouse input, so a control with empty text never takes
        ' focus this way.
        Focus()
    End Sub

    ''' <summary>
    ''' Draws the border that BorderStyle asks for and the text at TextAlign inside it; a focused control
    ''' shows its text selected, as the text it copies with Ctrl+C.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim rect As Rectangle = ClientRectangle
        Select Case mBorderStyle
            Case BorderStyle.FixedSingle
                ControlPaint.DrawBorder(e.Graphics, rect, ForeColor, ButtonBorderStyle.Solid)
            Case BorderStyle.Fixed3D
                ControlPaint.DrawBorder3D(e.Graphics, rect, Border3DStyle.Sunken)
        End Select
        ' The text area shrinks by one pixel on each side even when BorderStyle is None.
        rect.Inflate(-BORDER_WIDTH, -BORDER_WIDTH)
        Dim colFore As Color = ForeColor
        If Focused AndAlso Not String.IsNullOrEmpty(Text) Then
            e.Graphics.FillRectangle(SystemBrushes.Highlight, rect)
            colFore = SystemColors.HighlightText
        End If
        ' NoPrefix shows an ampersand as written instead of treating it as a mnemonic.
        Dim flags As TextFormatFlags = TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix
        ' Example: TopRight adds only Right and no vertical flag, so the text sits at the top
        ' right; MiddleCenter adds HorizontalCenter and VerticalCenter.
        Select Case mTextAlign
            Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                flags = flags Or TextFormatFlags.HorizontalCenter
            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                flags = flags Or TextFormatFlags.Right
        End Select
        Select Case mTextAlign
            Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                flags = flags Or TextFormatFlags.VerticalCenter
            Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                flags = flags Or TextFormatFlags.Bottom
        End Select
        TextRenderer.DrawText(e.Graphics, Text, Font, rect, colFore, flags)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        ' New text can switch the base control between enabled and disabled, for example when the
        ' text becomes empty.
        MyBase.Enabled = (Not String.IsNullOrEmpty(MyBase.Text) AndAlso mEnabled)
        Invalidate()
    End Sub

End Class
