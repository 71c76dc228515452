''' <summary>
''' Restricts account entry to the bank method. Initialization preselects the bank radio and
''' disables post office and cash. The search gate admits only 支給方法区分C '1' and blocks '2' and '3'
''' with a message naming the bank radio's text.
''' </summary>
Public Class frm口座情報入力一般
    Inherits frm口座情報入力

    Protected Overrides Function DoSearch_SetControlBankInfo() As Boolean

        DoSearch_SetControlBankInfo = True

        Select Case m支給方法区分C
            Case "1"c
                rdoSupplyWayBank.Enabled = True
            Case "2"c, "3"c
                rdoSupplyWayBank.Enabled = False
                DoSearch_SetControlBankInfo = False
                If m進捗状況I <> ProgressCode.辞退P And
                    m受付日D <> Nothing Then
                    ShowErrorMessageCommon("給付方法が" & rdoSupplyWayBank.Text & "ではありません。", Me.Text)
                End If
            ' An unlisted value, such as none yet recorded, forces the bank radio checked and
            ' allows acceptance.
            Case Else
                rdoSupplyWayBank.Checked = True
                rdoSupplyWayBank.Enabled = True
        End Select

    End Function
    ''' <summary>
    ''' Same order as the base: tags first, then the bank-only radio setup.
    ''' </summary>
    Protected Overrides Sub InitializeControls()

        Me.SetAgainControl(False)
        rdoSupplyWayBank.Tag = "SelectFix"
        rdoSupplyWayPostOffice.Tag = rdoSupplyWayBank.Tag
        rdoSupplyWayCash.Tag = rdoSupplyWayBank.Tag

        Me.InitializeControlsBankInfo()

    End Sub

    Protected Overrides Sub InitializeControlsBankInfo()
        Me.Text &= "　口座情報入力(銀行)"
        btnAccept.Text = "口座" & vbLf & "入力"
        rdoSupplyWayBank.Checked = True
        rdoSupplyWayPostOffice.Enabled = False
        rdoSupplyWayCash.Enabled = False
    End Sub

End Class
