' Adds a parameterless constructor that chains to the one-argument constructor with Long.MinValue.
Partial Class frm個別受付
    Inherits EturanKanri.frm受付系画面ベース

    Public WithEvents btnDeleteBankInfo As System.Windows.Forms.Button

    Public Sub New()
        Me.New(Long.MinValue)
    End Sub
End Class
