Module DVFlagExtention
    Public Function GetNameMultiLine(ByVal this As DVFlag) As String
        If DVFlag.避難してきた方 = this Then
            ' VB strings have no escapes, so the line break is joined in with vbCrLf.
            Return "避難して" & vbCrLf & "きた方"
        ElseIf DVFlag.市外へ避難した方 = this Then
            Return "市外へ避難" & vbCrLf & "した方"
        ElseIf DVFlag.支援対象者 = this Then
            Return "支援対象者"
        Else
            Return ""
        End If
    End Function

End Module
