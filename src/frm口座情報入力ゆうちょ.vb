''' <summary>
''' Limits account entry to the post-office method. Initialization preselects the post-office radio
''' and disables bank and cash; after a search, only 支給方法区分C '2' lets acceptance pass the gate,
''' while '1' and '3' block it with a message.
''' </summary>
Public Class frm口座情報入力ゆうちょ
    Inherits frm口座情報入力

    Protected Overrides Function DoSearch_SetControlBankInfo() As Boolean

        DoSearch_SetControlBankInfo = True

        Select Case m支給方法区分C
            Case "2"c
                rdoSupplyWayPostOffice.Enabled = True
            Case "1"c, "3"c
                rdoSupplyWayPostOffice.Enabled = False
                DoSearch_SetControlBankInfo = False
                If m進捗状況I <> ProgressCode.辞退P And
                    m受付日D <> Nothing Then
                    ShowErrorMessageCommon("給付方法が" & rdoSupplyWayPostOffice.Text & "ではありません。", Me.Text)
                End If
            ' An unlisted value, such as none yet recorded, forces the post-office radio checked
            ' and allows acceptance.
            Case Else
                rdoSupplyWayPostOffice.Checked = True
                rdoSupplyWayPostOffice.Enabled = True
        End Select

    End Function

    Protected Overrides Sub InitializeControlsBankInfo()
        Me.Text &= "　口座情報入力(ゆうちょ)"
        btnAccept.Text = "口座" & vbLf & "入力"
        rdoSupplyWayPostOffice.Checked = True
        rdoSupplyWayBank.Enabled = False
        rdoSupplyWayCash.Enabled = False
    End Sub

End Class
