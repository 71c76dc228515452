' Individual non-payment form built on frm個別受付: it relabels the accept button, keeps bank info
' read-only and hides the date entry, then on accept writes either the rescission progress or
' None.
Option Strict On
Option Explicit On
Imports EturanKanri.Utility

Public Class frm個人不支給
    Inherits frm個別受付

    Protected Overrides Sub ActionAccept(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim eProgress As ProgressCode = GetValueProgress(m進捗状況I)
        If eProgress = ProgressCode.None Then Exit Sub
        ' Any progress other than ResultRescission becomes None, so UpdateDB receives only those
        ' two values, with an empty UpdateAcceptData and no confirmation prompt.
        If eProgress <> ProgressCode.ResultRescission Then
            eProgress = ProgressCode.None
        End If

        Dim udItem As New UpdateAcceptData

        UpdateDB(eProgress, udItem)

    End Sub

    Protected Overrides Sub DoSearch_SetControl()

        ' Progress codes 0 to 6 inclusive enable the button, while objFunction(7) stays disabled
        ' in both modes.
        Dim bAcceptRegist = CType(m進捗状況I, Integer) >= 0 And CType(m進捗状況I, Integer) <= 6

        btnAccept.Enabled = bAcceptRegist And Not IsSearchOnly
        objFunction(7).EnabledNormal = False
        objFunction(7).EnabledSecret = False
    End Sub

    Protected Overrides Sub InitializeControls()
        Me.txtAcceptDate.Visible = False
        Me.btnAcceptDate.Visible = False
        Me.lblAcceptDate.Visible = True

        InitializeControlsBankInfoReadOnly()
        Me.Text = Me.Text & "　個人不支給設定"
        btnAccept.Text = "個人" & vbLf & "不支給"
        btnAccept.Font = New Font(btnAccept.Font.FontFamily, btnAccept.Font.Size - 2, btnAccept.Font.Style, btnAccept.Font.Unit, btnAccept.Font.GdiCharSet)
    End Sub

    Protected Overrides ReadOnly Property IsNotReachEdit As Boolean
        Get
            Return False
        End Get
    End Property
    Protected Overrides ReadOnly Property IsDeclineEdit As Boolean
        Get
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Of the three edit switches, only rescission editing is enabled.
    ''' </summary>
    Protected Overrides ReadOnly Property IsRescissionEdit As Boolean
        Get
            Return True
        End Get
    End Property

End Class
